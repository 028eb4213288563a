' Sets up the application's forms for one controller layout. It first hides nearly every loop,
' zone, setpoint, power, cascade, alarm and event control it manages, and then shows and relabels
' only the ones the selected layout needs. The value of SetupInfoTemp.MCT4Config picks one of five
' layouts: single zone, cascade, dual profile, setpoint tracking, or three loops. Each layout
' writes zone names into labels, group box captions, graph setup captions, data-log checkboxes,
' chart legends and several name, unit and address fields on the main form. After the layout, the
' limit flag, the eight alarm flags and the eight event output settings are applied, each
' independent of the layout. The reset must come before the layout branch, because each case only
' turns controls on and leaves the rest of the reset in place.
#Region "Imports"
Imports System.IO.Ports
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Security
Imports MQTTnet.Client
Imports MQTTnet
Imports Nancy
#End Region

''' <summary>
''' Only a shared routine is declared here, so callers use it through the class name without
''' creating an instance.
''' </summary>
Public Class MCT4Set

    ''' <summary>
    ''' Because DataLogSettingsTemp is passed ByRef, the caller sees the InputCkBx1 change whether
    ''' DataLogSettings is a class or a structure. SetupInfoTemp is passed ByVal, so the caller sees
    ''' the Unit1 and Unit3 writes below only if SetupInfo is a class. Inside this sub the name
    ''' DataLogSetup means the parameter, not the form's default instance, so every DataLogSetup
    ''' line acts on the instance the caller passes in.
    ''' </summary>
    Public Shared Sub Labels(ByVal SetupInfoTemp As SetupInfo, ByRef ControlMain As Main1, ByRef ControlForm As Control1, ByRef DataLogSettingsTemp As DataLogSettings, ByRef DataLogSetup As DataLogSetup)
        ' Control1 here is the form's default instance, not the ControlForm parameter. Only the
        ' few ControlForm lines in cases 0 and 3 use the parameter, so both refer to the same form
        ' only when the caller passes the default instance. Reaching a default form instance
        ' creates it if it does not exist yet.
        Control1.ControlGrpBx1.Visible = False
        Control1.ControlGrpBx2.Visible = False
        Control1.ControlGrpBx3.Visible = False
        Control1.ControlGrpBx4.Visible = False
        ' Of these four profile editor loop boxes, cases 0 and 3 show only ControlGrpBx1 again and
        ' case 4 shows only ControlGrpBx3. In every other case all four stay hidden.
        ProfileEditor.ControlGrpBx1.Visible = False
        ProfileEditor.ControlGrpBx2.Visible = False
        ProfileEditor.ControlGrpBx3.Visible = False
        ProfileEditor.ControlGrpBx4.Visible = False
        ' The monitor readout and the single-setpoint checkbox are shown again only in the cascade
        ' layout (loop 1) and the setpoint tracking layout (loop 2).
        Control1.MonitorLbl1.Visible = False
        Control1.Monitor1.Visible = False
        Control1.MonitorLbl2.Visible = False
        Control1.Monitor2.Visible = False
        Control1.SingleSPCkBx1.Visible = False
        Control1.SingleSPCkBx2.Visible = False
        ' No later code in this routine shows Zone4Lbl, ZoneValue4 or any other fourth-loop
        ' control, so they stay hidden in every layout.
        ControlMain.Zone1Lbl.Visible = False
        ControlMain.ZoneValue1.Visible = False
        ControlMain.Zone2Lbl.Visible = False
        ControlMain.ZoneValue2.Visible = False
        ControlMain.Zone3Lbl.Visible = False
        ControlMain.ZoneValue3.Visible = False
        ControlMain.Zone4Lbl.Visible = False
        ControlMain.ZoneValue4.Visible = False
        ' Only limit 1 is handled later, through the MCTLimit test; the second limit label and
        ' value always stay hidden after this routine.
        ControlMain.Limit2Lbl.Visible = False
        ControlMain.LimitValue2.Visible = False
        ' The cases later show the SPValue and SPLbl pair for each loop. SP1Value through
        ' SP4Value, SPLabel1 through SPLabel4 and SPBtn1 through SPBtn4 are never shown again
        ' here.
        ControlMain.SPValue1.Visible = False
        ControlMain.SPLbl1.Visible = False
        ControlMain.SP1Value.Visible = False
        ControlMain.SPLabel1.Visible = False
        ControlMain.SPBtn1.Visible = False
        ControlMain.SPValue2.Visible = False
        ControlMain.SPLbl2.Visible = False
        ControlMain.SP2Value.Visible = False
        ControlMain.SPLabel2.Visible = False
        ControlMain.SPBtn2.Visible = False
        ControlMain.SPValue3.Visible = False
        ControlMain.SPLbl3.Visible = False
        ControlMain.SP3Value.Visible = False
        ControlMain.SPLabel3.Visible = False
        ControlMain.SPBtn3.Visible = False
        ControlMain.SPValue4.Visible = False
        ControlMain.SPLbl4.Visible = False
        ControlMain.SP4Value.Visible = False
        ControlMain.SPLabel4.Visible = False
        ControlMain.SPBtn4.Visible = False
        ControlMain.PIDHeatLbl1.Visible = False
        ControlMain.PIDHeatLbl2.Visible = False
        ControlMain.PIDHeatLbl3.Visible = False
        ControlMain.PIDHeatLbl4.Visible = False
        ControlMain.PIDHeatValue1.Visible = False
        ControlMain.PIDHeatValue2.Visible = False
        ControlMain.PIDHeatValue3.Visible = False
        ControlMain.PIDHeatValue4.Visible = False
        ' No case makes any PIDCool label or value visible, so cooling output stays off the main
        ' form in all five layouts.
        ControlMain.PIDCoolLbl1.Visible = False
        ControlMain.PIDCoolLbl2.Visible = False
        ControlMain.PIDCoolLbl3.Visible = False
        ControlMain.PIDCoolLbl4.Visible = False
        ControlMain.PIDCoolValue1.Visible = False
        ControlMain.PIDCoolValue2.Visible = False
        ControlMain.PIDCoolValue3.Visible = False
        ControlMain.PIDCoolValue4.Visible = False
        ControlMain.CurSPValue1.Visible = False
        ControlMain.CurSPLbl1.Visible = False
        ControlMain.CurSPValue2.Visible = False
        ControlMain.CurSPLbl2.Visible = False
        ControlMain.CurSPValue3.Visible = False
        ControlMain.CurSPLbl3.Visible = False
        ControlMain.CurSPValue4.Visible = False
        ControlMain.CurSPLbl4.Visible = False
        ' Of the cascade inner controls, only CascadeInner1 and CascadeInnerValueLbl1 are shown
        ' again, and only in the cascade layout.
        ControlMain.CascadeInner1.Visible = False
        ControlMain.CascadeInnerValueLbl1.Visible = False
        ControlMain.CascadeInner2.Visible = False
        ControlMain.CascadeInnerValueLbl2.Visible = False

        ' No code below shows the tuning form's PID or outer PID group boxes again, so they are
        ' hidden in every layout.
        Tune.PIDGrpBx1.Visible = False
        Tune.PIDGrpBx2.Visible = False
        Tune.PIDGrpBx3.Visible = False
        Tune.PIDGrpBx4.Visible = False
        Tune.OuterPIDGrpBx1.Visible = False
        Tune.OuterPIDGrpBx2.Visible = False
        ' This data-log reset covers the control group boxes, input and event checkboxes and some
        ' setpoint checkboxes. It leaves out the ZoneInnerCkBx and tolerance checkboxes, which
        ' keep their earlier visibility unless a case sets them.
        DataLogSetup.ControlGrpBx1.Visible = False
        DataLogSetup.ControlGrpBx2.Visible = False
        DataLogSetup.ControlGrpBx3.Visible = False
        DataLogSetup.ControlGrpBx4.Visible = False
        ' All eight raw-input log checkboxes are hidden, and nothing below shows them again.
        DataLogSetup.InputChkBx1.Visible = False
        DataLogSetup.InputChkBx2.Visible = False
        DataLogSetup.InputChkBx3.Visible = False
        DataLogSetup.InputChkBx4.Visible = False
        DataLogSetup.InputChkBx5.Visible = False
        DataLogSetup.InputChkBx6.Visible = False
        DataLogSetup.InputChkBx7.Visible = False
        DataLogSetup.InputChkBx8.Visible = False
        DataLogSetup.LimitGrpBx1.Visible = False
        DataLogSetup.LimitGrpBx2.Visible = False
        ' Cases 2, 3 and 4 show TargetSPCkBx2 and CurrentSPCkBx2 again. The loop 3 and loop 4
        ' setpoint checkboxes stay hidden.
        DataLogSetup.TargetSPCkBx3.Visible = False
        DataLogSetup.TargetSPCkBx3.Visible = False
        DataLogSetup.CurrentSPCkBx3.Visible = False
        DataLogSetup.CurSPCkBx1.Visible = False
        DataLogSetup.CurSPCkBx2.Visible = False
        DataLogSetup.ZoneOuterCkBx1.Visible = False
        DataLogSetup.ZoneOuterCkBx2.Visible = False
        DataLogSetup.ZoneCoolCkBx1.Visible = False
        DataLogSetup.ZoneCoolCkBx2.Visible = False
        DataLogSetup.TargetSPCkBx4.Visible = False
        DataLogSetup.CurrentSPCkBx4.Visible = False
        ' EventGrpBx is shown again further down, as soon as any event output is set to something
        ' other than "Not Used".
        DataLogSetup.MonitorGrpBx.Visible = False
        DataLogSetup.EventGrpBx.Visible = False
        DataLogSetup.EventOutCkBx1.Visible = False
        DataLogSetup.EventOutCkBx2.Visible = False
        DataLogSetup.EventOutCkBx3.Visible = False
        DataLogSetup.EventOutCkBx4.Visible = False
        DataLogSetup.EventOutCkBx5.Visible = False
        DataLogSetup.EventOutCkBx6.Visible = False
        DataLogSetup.EventOutCkBx7.Visible = False
        DataLogSetup.EventOutCkBx8.Visible = False
        DataLogSetup.CurSPCkBx1.Visible = False
        DataLogSetup.CurrentSPCkBx2.Visible = False
        DataLogSetup.TargetSPCkBx2.Visible = False
        DataLogSetup.CurrentSPCkBx2.Visible = False
        ' This runs after the reset above, so the reset cannot hide the limit group again. When
        ' the limit option is on, the group keeps the status and PV checkboxes and drops the high
        ' and low ones.
        If SetupInfoTemp.MCTLimit = True Then
            DataLogSetup.LimitGrpBx1.Visible = True
            DataLogSetup.LimitHighCkBx1.Visible = False
            DataLogSetup.LimitLowCkBx1.Visible = False
            DataLogSetup.LimitStatusCkBx1.Visible = True
            DataLogSetup.LimitPVCkBx1.Visible = True
        End If
        ' Setting SelectedIndex to 0 needs UnitsCmboBx to hold at least one item, or WinForms
        ' throws an ArgumentOutOfRangeException.
        SetupGraph.TrendRunCkBx.Checked = True
        SetupGraph.UnitsCmboBx.SelectedIndex = 0
        ' The soft-alarm group boxes are hidden here and no code below shows them again.
        SoftAlarms.AlarmGrpBx1.Visible = False
        SoftAlarms.AlarmGrpBx2.Visible = False
        SoftAlarms.AlarmGrpBx3.Visible = False
        SoftAlarms.AlarmGrpBx4.Visible = False
        SoftAlarms.AlarmGrpBx5.Visible = False
        SoftAlarms.AlarmGrpBx6.Visible = False
        SoftAlarms.AlarmGrpBx7.Visible = False
        SoftAlarms.AlarmGrpBx8.Visible = False
        ControlMain.CascadeInner1.Visible = False
        ControlMain.CascadeInnerValueLbl1.Visible = False
        ControlMain.CascadeInner2.Visible = False
        ControlMain.CascadeInnerValueLbl2.Visible = False
        ' The manual setpoint group is hidden, while the profile group, the event group and the
        ' profile and soak-timer menu items are shown for every layout.
        ControlMain.SetPointGrpBx.Visible = False

        ' EventGrpBx is shown at this point, but the final test at the end of the routine sets its
        ' visibility again from the eight output settings.
        ControlMain.ProfileGrpBx.Visible = True
        ControlMain.EventGrpBx.Visible = True
        ControlMain.ProfilesMenuItem.Visible = True
        ControlMain.SoakTimerMenuItem.Visible = True
        ControlMain.SoakTimerSetupMenuItem.Visible = True
        ControlMain.AddSoakTimerMenuItem.Visible = True


        MainStartup.ProfileEditorMenuItem.Visible = True
        ' This assumes Chart1 has at least one chart area; the title goes on the secondary Y axis
        ' of the first one.
        ControlMain.Chart1.ChartAreas(0).AxisY2.Title = "Humidity % RH\Power %"
        ' All eight alarm indicators are hidden here and then shown one by one further down, only
        ' for the alarms whose AlarmUsed flag is set.
        ControlMain.AlarmStatus1.Visible = False
        ControlMain.AlarmLbl1.Visible = False
        ControlMain.AlarmStatus2.Visible = False
        ControlMain.AlarmLbl2.Visible = False
        ControlMain.AlarmStatus3.Visible = False
        ControlMain.AlarmLbl3.Visible = False
        ControlMain.AlarmStatus4.Visible = False
        ControlMain.AlarmLbl4.Visible = False
        ControlMain.AlarmStatus5.Visible = False
        ControlMain.AlarmLbl5.Visible = False
        ControlMain.AlarmStatus6.Visible = False
        ControlMain.AlarmLbl6.Visible = False
        ControlMain.AlarmStatus7.Visible = False
        ControlMain.AlarmLbl7.Visible = False
        ControlMain.AlarmStatus8.Visible = False
        ControlMain.AlarmLbl8.Visible = False
        ' All eight event texts and buttons are hidden here; the OutButton tests near the end show
        ' each one again unless its setting is "Not Used".
        ControlMain.EventText1.Visible = False
        ControlMain.EventBtn1.Visible = False
        ControlMain.EventText2.Visible = False
        ControlMain.EventBtn2.Visible = False
        ControlMain.EventText3.Visible = False
        ControlMain.EventBtn3.Visible = False
        ControlMain.EventText4.Visible = False
        ControlMain.EventBtn4.Visible = False
        ControlMain.EventText5.Visible = False
        ControlMain.EventBtn5.Visible = False
        ControlMain.EventText6.Visible = False
        ControlMain.EventBtn6.Visible = False
        ControlMain.EventText7.Visible = False
        ControlMain.EventBtn7.Visible = False
        ControlMain.EventText8.Visible = False
        ControlMain.EventBtn8.Visible = False
        ' There is no Case Else. Any MCT4Config value outside 0 to 4 leaves all loop controls
        ' hidden and no legends renamed, while the limit, alarm and event steps after End Select
        ' still run.
        Select Case SetupInfoTemp.MCT4Config
            Case Is = 0 ' 1 Zone
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                Control1.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                Control1.ControlGrpBx1.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False
                ' vbNewLine puts the zone name on its own line above the caption. For example,
                ' ZoneName1 "Oven" gives "Oven", a line break, then "Profile Target SP".
                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbNewLine & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbNewLine & "Profile Current SP"
                ' PV1Title is set only in cases 0 and 3. ControlLoopName1 is set in every case,
                ' always to ZoneName1.
                ControlMain.PV1Title = SetupInfoTemp.ZoneName1
                ' These three lines go through the ControlForm parameter rather than the Control1
                ' default instance that the rest of this routine uses.
                ControlForm.SingleSPCkBx1.Visible = False
                ControlForm.Monitor1.Visible = False
                ControlForm.MonitorLbl1.Visible = False
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.CurSPValue1.Visible = True
                ControlMain.ZoneValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Setpoint"
                ControlMain.CurSPLbl1.Visible = True

                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.SPValue1.Visible = True
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                ' CascadePriInput2 gets ZoneName2 even in this single-loop layout; case 3 assigns
                ' it the same way and then overwrites it.
                ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName2
                ' Any exception in this block is dropped and the routine goes on. An assignment
                ' that already ran before the failing one keeps its effect.
                Try
                    DataLogSetup.ControlGrpBx1.Visible = True
                    DataLogSetup.ZoneOuterCkBx1.Visible = False
                    ' The zone name goes on the inner checkbox while the outer one is hidden. This
                    ' code does not change the inner checkbox's visibility, so it keeps whatever
                    ' state it had.
                    DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.ZoneName1
                    DataLogSetup.ControlGrpBx1.Text = "Control Loop 1"
                    DataLogSetup.InputChkBx1.Visible = False
                Catch ex As Exception
                End Try
                Try
                    ' Clearing this stored flag matches the hidden InputChkBx1 above, so the saved
                    ' settings do not keep input 1 selected when its checkbox cannot be seen.
                    DataLogSettingsTemp.InputCkBx1 = False
                Catch ex As Exception

                End Try

                ' Cases 0 and 3 use the word "Setpoint" in the graph setup captions, while cases
                ' 1, 2 and 4 use "Target SP".
                SetupGraph.SPLabel1.Visible = True
                SetupGraph.PID1Heat.Visible = True
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                ProfileEditor.ControlGrpBx1.Visible = True
                ' For example, ZoneName1 "Oven" gives the caption "Oven Control Loop 1".
                ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " " & "Control Loop 1"
                ' Here Unit1 is used as it comes in. Cases 1, 2 and 4 first copy LoopUnits1 into
                ' Unit1 and do not assign ProfileUnits1 at all.
                ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1
            ' Cascade keeps the outer loop on the loop-1 controls under ZoneName1. The inner loop
            ' appears as CASInnerName1 through Monitor1, CascadeInner1, ZoneInnerCkBx1 and the
            ' "Zone 2" series. Control1.ControlGrpBx1 and the profile
            ' editor loop boxes are not shown again here.
            Case Is = 1 ' Cascade Lop
                ' Unit1 is overwritten with LoopUnits1 before anything reads it. Because
                ' SetupInfoTemp is ByVal, the caller sees this change only if SetupInfo is a
                ' class.
                SetupInfoTemp.Unit1 = SetupInfoTemp.LoopUnits1
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.ZoneValue1.Visible = True
                ControlMain.Zone1Lbl.Visible = True
                Control1.MonitorLbl1.Visible = True
                Control1.Monitor1.Visible = True
                Control1.MonitorLbl1.Text = SetupInfoTemp.CASInnerName1
                ControlMain.SPValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.CurSPValue1.Visible = True
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True
                Control1.SingleSPCkBx1.Visible = True
                ControlMain.CascadeInner1.Visible = True
                ControlMain.CascadeInnerValueLbl1.Visible = True
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ' The cascade, dual and three-loop layouts label the main form setpoint "Target
                ' SP", while the single-zone and tracking layouts use "Setpoint".
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Target SP"
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                ControlMain.CascadeInner1.Text = SetupInfoTemp.CASInnerName1
                DataLogSetup.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                DataLogSetup.ControlGrpBx1.Visible = True
                DataLogSetup.ZoneOuterCkBx1.Visible = True
                DataLogSetup.ZoneOuterCkBx1.Text = SetupInfoTemp.ZoneName1
                ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                ' This value does not last. A few lines down, CascadeSecInput1 is reassigned to
                ' CASInnerName1, so ZoneName2 "Air" and CASInnerName1 "Coil" leave it as "Coil".
                ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName2
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                SetupGraph.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                ' The cascade layout titles the profile setpoint labels with PV1Name, while cases
                ' 0 and 3 use ZoneName1.
                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.PV1Name & vbNewLine & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.PV1Name & vbNewLine & "Profile Current SP"
                ' LegendText changes only the displayed name, so code that looks up a series by
                ' its fixed name keeps working. Each named series must already exist in Chart1's
                ' series collection.
                ControlMain.Chart1.Series("Zone 1").LegendText = SetupInfoTemp.ZoneName1
                ControlMain.Chart1.Series("PID 1 Current SP").LegendText = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " " & "Power"
                Control1.MonitorLbl1.Text = SetupInfoTemp.CASInnerName1

                Control1.MonitorLbl1.Visible = True
                Control1.Monitor1.Visible = True
                Control1.SingleSPCkBx1.Visible = True
                ControlMain.SPValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.CurSPValue1.Visible = True
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True
                ControlMain.CascadeInnerValueLbl1.Visible = True
                ControlMain.CascadeInner1.Visible = True
                DataLogSetup.ControlGrpBx1.Visible = True
                ' In the shown cases, only the cascade layout makes ZoneInnerCkBx1 visible; cases
                ' 2 and 4 hide it explicitly.
                DataLogSetup.ZoneInnerCkBx1.Visible = True
                DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.CASInnerName1
                ControlMain.CascadeSecInput1 = SetupInfoTemp.CASInnerName1
                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.CASInnerName1

            ' This case sets up two separate loops. Loop 1 uses ZoneName1 and loop 2 uses
            ' ZoneName2, with the same controls at index 1 and index 2. Unit1 is refreshed from
            ' LoopUnits1, but Unit2 is not touched.
            Case Is = 2 ' Dual Profile
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.ZoneValue1.Visible = True
                SetupInfoTemp.Unit1 = SetupInfoTemp.LoopUnits1
                ControlMain.SPValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.CurSPValue1.Visible = True
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True
                DataLogSetup.ControlGrpBx1.Visible = True
                DataLogSetup.ZoneOuterCkBx1.Visible = True
                DataLogSetup.ZoneInnerCkBx1.Visible = False
                DataLogSetup.ZoneOuterCkBx1.Text = SetupInfoTemp.ZoneName1
                DataLogSetup.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Target SP"
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                SetupGraph.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                ControlMain.Chart1.Series("Zone 1").LegendText = SetupInfoTemp.ZoneName1
                ControlMain.Chart1.Series("PID 1 Current SP").LegendText = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " " & "Power"

                ' The reset never touches the loop-2 tolerance checkboxes, so only cases 2, 3 and
                ' 4 change them, and only to visible.
                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName2

                ControlMain.Zone2Lbl.Visible = True
                ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName2
                ControlMain.ZoneValue2.Visible = True
                ControlMain.SPValue2.Visible = True
                ControlMain.SPLbl2.Visible = True
                ControlMain.CurSPValue2.Visible = True
                ControlMain.CurSPLbl2.Visible = True
                ControlMain.PIDHeatValue2.Visible = True
                ControlMain.PIDHeatLbl2.Visible = True
                ' The data-log group for loop 2 shows only the outer checkbox named after
                ' ZoneName2. The inner checkbox is hidden, unlike the tracking layout, which shows
                ' both.
                DataLogSetup.ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                DataLogSetup.ControlGrpBx2.Visible = True
                DataLogSetup.ZoneOuterCkBx2.Visible = True
                DataLogSetup.ZoneInnerCkBx2.Visible = False
                DataLogSetup.ZoneOuterCkBx2.Text = SetupInfoTemp.ZoneName2
                DataLogSetup.TargetSPCkBx2.Visible = True
                DataLogSetup.CurrentSPCkBx2.Visible = True
                ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                ControlMain.SPLbl2.Text = SetupInfoTemp.ZoneName2 & " Target SP"
                ControlMain.CurSPLbl2.Text = SetupInfoTemp.ZoneName2 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName2 & " Power"
                SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                SetupGraph.PIDCurSP2.Text = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Power"
                SetupGraph.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                ' The loop-2 series names stay "Zone 2" and "PID 2 ..."; only their legend text
                ' changes to ZoneName2.
                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.ZoneName2
                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " " & "Power"
            ' Loop 1 is set up the same way as the single-zone case. Loop 2 is then set up as a
            ' cascade pair, with ZoneName3 as the outer name and CASInnerName2 as the inner name.
            ' ZoneName2 is not shown on any loop-2 control.
            Case Is = 3 ' SP Tracking
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                Control1.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                Control1.ControlGrpBx1.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False
                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbNewLine & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbNewLine & "Profile Current SP"
                ControlMain.PV1Title = SetupInfoTemp.ZoneName1
                ControlForm.SingleSPCkBx1.Visible = False
                ControlForm.Monitor1.Visible = False
                ControlForm.MonitorLbl1.Visible = False
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.CurSPValue1.Visible = True
                ControlMain.ZoneValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Setpoint"
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.SPValue1.Visible = True
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                ' CascadePriInput2 ends as ZoneName3, not ZoneName2, because it is reassigned
                ' further down. For example, "Air" here becomes "Product" there when ZoneName3 is
                ' "Product".
                ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName2
                Try
                    DataLogSetup.ControlGrpBx1.Visible = True
                    DataLogSetup.ZoneOuterCkBx1.Visible = False
                    DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.ZoneName1
                    DataLogSetup.ControlGrpBx1.Text = "Control Loop 1"
                    DataLogSetup.InputChkBx1.Visible = False
                Catch ex As Exception
                End Try
                Try
                    DataLogSettingsTemp.InputCkBx1 = False
                Catch ex As Exception

                End Try

                SetupGraph.SPLabel1.Visible = True
                SetupGraph.PID1Heat.Visible = True
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                ProfileEditor.ControlGrpBx1.Visible = True
                ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " " & "Control Loop 1"
                ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1

                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                ' Add PID Tracking
                SetupGraph.ProfileSPGrpBx2.Visible = True
                ' The ProfileSPGrpBx2 line just above is shown only in this case and is not in the
                ' reset list.
                DataLogSetup.TargetSPCkBx2.Visible = True
                DataLogSetup.CurrentSPCkBx2.Visible = True
                ' The second display slot carries the third zone's name. Zone3Lbl and ZoneValue3
                ' are hidden again just below, so the name does not show twice.
                ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName3
                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True
                Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName3
                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True
                ControlMain.ZoneValue3.Visible = False

                ControlMain.Zone3Lbl.Visible = False
                ' Loop 2's monitor readout and single-setpoint checkbox show the inner name
                ' CASInnerName2, matching the loop-1 controls in the cascade layout.
                Control1.MonitorLbl2.Text = SetupInfoTemp.CASInnerName2
                Control1.MonitorLbl2.Visible = True
                Control1.Monitor2.Visible = True
                Control1.SingleSPCkBx2.Visible = True
                ControlMain.SPValue2.Visible = True
                ControlMain.SPLbl2.Visible = True
                ControlMain.CurSPValue2.Visible = True
                ControlMain.CurSPLbl2.Visible = True
                ControlMain.PIDHeatValue2.Visible = True
                ControlMain.PIDHeatLbl2.Visible = True
                ' Both the outer checkbox (ZoneName3) and, further down, the inner checkbox
                ' (CASInnerName2) are shown in data-log group 2.
                DataLogSetup.ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                DataLogSetup.ControlGrpBx2.Visible = True
                DataLogSetup.ZoneOuterCkBx2.Visible = True
                DataLogSetup.ZoneOuterCkBx2.Text = SetupInfoTemp.ZoneName3
                ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName3
                ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName3
                ControlMain.SPLbl2.Text = SetupInfoTemp.ZoneName3 & " Target SP"
                ControlMain.CurSPLbl2.Text = SetupInfoTemp.ZoneName3 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName3 & " Power"
                SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                SetupGraph.PIDCurSP2.Text = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Power"
                SetupGraph.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName3
                ' Only this case assigns these three loop-2 ramp address fields; they are
                ' consecutive values two apart. The other layouts leave them as they were.
                ControlMain.RampActionAddr2 = 4254
                ControlMain.RampScaleAddr2 = 4256
                ControlMain.RampRateAddr2 = 4258
                ' The loop-2 PID series get ZoneName3 captions, but the process value goes under
                ' series "Zone 3", and the inner value below goes under "Zone 4". For example,
                ' "Product" appears on "Zone 3" and "Coil" on "Zone 4".
                ControlMain.Chart1.Series("Zone 3").LegendText = SetupInfoTemp.ZoneName3
                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " " & "Power"
                ' Added to adjust data log setup for dual inputs w/ cascade
                DataLogSetup.ControlGrpBx2.Visible = True
                DataLogSetup.ZoneInnerCkBx2.Visible = True
                DataLogSetup.ZoneInnerCkBx2.Text = SetupInfoTemp.CASInnerName2
                ' CascadeSecInput2 is assigned only in this layout, always with the loop-2 inner
                ' name.
                ControlMain.CascadeSecInput2 = SetupInfoTemp.CASInnerName2
                ControlMain.Chart1.Series("Zone 4").LegendText = SetupInfoTemp.CASInnerName2
                ControlMain.CascadeInner2.Text = SetupInfoTemp.CASInnerName2
            ' This case sets up three separate loops named ZoneName1, ZoneName2 and ZoneName3.
            ' Only this layout assigns ZoneTempAddr1.
            Case Is = 4 ' 3 1 1 Config
                ControlMain.ZoneTempAddr1 = 2820
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.ZoneValue1.Visible = True
                ' Unit1 is refreshed from LoopUnits1 here and Unit3 from LoopUnits3 further down.
                ' Unit2 is not changed.
                SetupInfoTemp.Unit1 = SetupInfoTemp.LoopUnits1
                ControlMain.SPValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.CurSPValue1.Visible = True
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True
                ' The loop-2 setpoint log checkboxes are shown here, before the loop-2 section
                ' below sets up the rest of that loop's controls.
                DataLogSetup.TargetSPCkBx2.Visible = True
                DataLogSetup.CurrentSPCkBx2.Visible = True
                DataLogSetup.ControlGrpBx1.Visible = True
                DataLogSetup.ZoneOuterCkBx1.Visible = True
                DataLogSetup.ZoneInnerCkBx1.Visible = False
                DataLogSetup.ZoneOuterCkBx1.Text = SetupInfoTemp.ZoneName1
                DataLogSetup.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Target SP"
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                SetupGraph.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                ControlMain.Chart1.Series("Zone 1").LegendText = SetupInfoTemp.ZoneName1
                ControlMain.Chart1.Series("PID 1 Current SP").LegendText = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " " & "Power"

                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName2
                ControlMain.Zone2Lbl.Visible = True
                ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName2
                ControlMain.ZoneValue2.Visible = True
                ControlMain.SPValue2.Visible = True
                ControlMain.SPLbl2.Visible = True
                ControlMain.CurSPValue2.Visible = True
                ControlMain.CurSPLbl2.Visible = True
                ControlMain.PIDHeatValue2.Visible = True
                ControlMain.PIDHeatLbl2.Visible = True
                DataLogSetup.ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                DataLogSetup.ControlGrpBx2.Visible = True
                DataLogSetup.ZoneOuterCkBx2.Visible = True
                DataLogSetup.ZoneInnerCkBx2.Visible = False
                DataLogSetup.ZoneOuterCkBx2.Text = SetupInfoTemp.ZoneName2
                ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                ControlMain.SPLbl2.Text = SetupInfoTemp.ZoneName2 & " Target SP"
                ControlMain.CurSPLbl2.Text = SetupInfoTemp.ZoneName2 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName2 & " Heat PWR"
                SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                SetupGraph.PIDCurSP2.Text = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Heat PWR"
                SetupGraph.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.ZoneName2
                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " " & "Power"
                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                ' This loop-3 section captions data-log group 3 and its inner checkbox with
                ' ZoneName3, but does not set the inner checkbox's visibility or a caption for
                ' SetupGraph.PIDGrpBx3.
                SetupInfoTemp.Unit3 = SetupInfoTemp.LoopUnits3
                Control1.Loop3Temp.Text = SetupInfoTemp.ZoneName3
                ControlMain.Zone3Lbl.Visible = True
                ControlMain.Zone3Lbl.Text = SetupInfoTemp.ZoneName3
                ControlMain.ZoneValue3.Visible = True
                ControlMain.SPValue3.Visible = True
                ControlMain.SPLbl3.Visible = True
                ControlMain.CurSPValue3.Visible = True
                ControlMain.CurSPLbl3.Visible = True
                ControlMain.PIDHeatValue3.Visible = True
                ControlMain.PIDHeatLbl3.Visible = True
                DataLogSetup.ControlGrpBx3.Text = SetupInfoTemp.ZoneName3
                DataLogSetup.ControlGrpBx3.Visible = True
                DataLogSetup.ZoneInnerCkBx3.Text = SetupInfoTemp.ZoneName3
                ControlMain.ControlLoopName3 = SetupInfoTemp.ZoneName3
                ControlMain.SPLbl3.Text = SetupInfoTemp.ZoneName3 & " Target SP"
                ControlMain.CurSPLbl3.Text = SetupInfoTemp.ZoneName3 & " Current SP"
                ControlMain.PIDHeatLbl3.Text = SetupInfoTemp.ZoneName3 & " Power"
                SetupGraph.SPLabel3.Text = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                SetupGraph.PIDCurSP3.Text = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                SetupGraph.PID3Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Power"
                ControlMain.Chart1.Series("Zone 3").LegendText = SetupInfoTemp.ZoneName3
                ControlMain.Chart1.Series("PID 3 Current SP").LegendText = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 3 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " " & "Power"
                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                SetupInfoTemp.Unit3 = SetupInfoTemp.LoopUnits3
                Control1.Loop3Temp.Text = SetupInfoTemp.ZoneName3
                ControlMain.Zone3Lbl.Visible = True
                ControlMain.Zone3Lbl.Text = SetupInfoTemp.ZoneName3
                ControlMain.ZoneValue3.Visible = True
                ControlMain.SPValue3.Visible = True
                ControlMain.SPLbl3.Visible = True
                ControlMain.CurSPValue3.Visible = True
                ControlMain.CurSPLbl3.Visible = True
                ControlMain.PIDHeatValue3.Visible = True
                ControlMain.PIDHeatLbl3.Visible = True
                DataLogSetup.ControlGrpBx3.Text = SetupInfoTemp.ZoneName3
                DataLogSetup.ControlGrpBx3.Visible = True
                DataLogSetup.ZoneInnerCkBx3.Text = SetupInfoTemp.ZoneName3
                ControlMain.ControlLoopName3 = SetupInfoTemp.ZoneName3
                ControlMain.SPLbl3.Text = SetupInfoTemp.ZoneName3 & " Target SP"
                ControlMain.CurSPLbl3.Text = SetupInfoTemp.ZoneName3 & " Current SP"
                ControlMain.PIDHeatLbl3.Text = SetupInfoTemp.ZoneName3 & " Power"
                SetupGraph.SPLabel3.Text = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                SetupGraph.PIDCurSP3.Text = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                SetupGraph.PID3Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Power"
                ControlMain.Chart1.Series("Zone 3").LegendText = SetupInfoTemp.ZoneName3
                ControlMain.Chart1.Series("PID 3 Current SP").LegendText = SetupInfoTemp.ZoneName3 & " " & "Current SP"
                ControlMain.Chart1.Series("PID 3 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " " & "Target SP"
                ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " " & "Power"
                ' In this layout, ControlGrpBx3 is the only profile editor loop box that is
                ' visible again; boxes 1 and 2 stay as the reset left them.
                ProfileEditor.ControlGrpBx3.Visible = True

        End Select
        ' Both branches set visibility explicitly, so the limit 1 label and value end up visible
        ' exactly when MCTLimit is True, whatever their earlier state.
        If SetupInfoTemp.MCTLimit = True Then
            ControlMain.Limit1Lbl.Visible = True
            ControlMain.LimitValue1.Visible = True
        Else
            ControlMain.Limit1Lbl.Visible = False
            ControlMain.LimitValue1.Visible = False
        End If
        ' Each alarm indicator is shown and named only when its flag is set. Unused alarms stay
        ' hidden from the reset, and their label text is left unchanged.
        If SetupInfoTemp.AlarmUsed1 = True Then
            ControlMain.AlarmStatus1.Visible = True
            ControlMain.AlarmLbl1.Visible = True
            ControlMain.AlarmLbl1.Text = SetupInfoTemp.AlarmName1
        End If
        If SetupInfoTemp.AlarmUsed2 = True Then
            ControlMain.AlarmStatus2.Visible = True
            ControlMain.AlarmLbl2.Visible = True
            ControlMain.AlarmLbl2.Text = SetupInfoTemp.AlarmName2
        End If
        If SetupInfoTemp.AlarmUsed3 = True Then
            ControlMain.AlarmStatus3.Visible = True
            ControlMain.AlarmLbl3.Visible = True
            ControlMain.AlarmLbl3.Text = SetupInfoTemp.AlarmName3
        End If
        If SetupInfoTemp.AlarmUsed4 = True Then
            ControlMain.AlarmStatus4.Visible = True
            ControlMain.AlarmLbl4.Visible = True
            ControlMain.AlarmLbl4.Text = SetupInfoTemp.AlarmName4
        End If
        If SetupInfoTemp.AlarmUsed5 = True Then
            ControlMain.AlarmStatus5.Visible = True
            ControlMain.AlarmLbl5.Visible = True
            ControlMain.AlarmLbl5.Text = SetupInfoTemp.AlarmName5
        End If
        If SetupInfoTemp.AlarmUsed6 = True Then
            ControlMain.AlarmStatus6.Visible = True
            ControlMain.AlarmLbl6.Visible = True
            ControlMain.AlarmLbl6.Text = SetupInfoTemp.AlarmName6
        End If
        If SetupInfoTemp.AlarmUsed7 = True Then
            ControlMain.AlarmStatus7.Visible = True
            ControlMain.AlarmLbl7.Visible = True
            ControlMain.AlarmLbl7.Text = SetupInfoTemp.AlarmName7
        End If
        If SetupInfoTemp.AlarmUsed8 = True Then
            ControlMain.AlarmStatus8.Visible = True
            ControlMain.AlarmLbl8.Visible = True
            ControlMain.AlarmLbl8.Text = SetupInfoTemp.AlarmName8
        End If
        ' AlarmGrpBx is shown when any alarm is flagged and hidden when none are.
        If SetupInfoTemp.AlarmUsed1 = True Or SetupInfoTemp.AlarmUsed2 = True Or SetupInfoTemp.AlarmUsed3 = True Or SetupInfoTemp.AlarmUsed4 = True Or SetupInfoTemp.AlarmUsed5 = True Or SetupInfoTemp.AlarmUsed6 = True Or SetupInfoTemp.AlarmUsed7 = True Or SetupInfoTemp.AlarmUsed8 = True Then
            ControlMain.AlarmGrpBx.Visible = True
        Else
            ControlMain.AlarmGrpBx.Visible = False
        End If
        ' All eight event captions are copied whether or not the outputs are used; the tests below
        ' decide only visibility and the profile editor and data-log copies.
        ControlMain.EventText1.Text = SetupInfoTemp.EventText1
        ControlMain.EventText2.Text = SetupInfoTemp.EventText2
        ControlMain.EventText3.Text = SetupInfoTemp.EventText3
        ControlMain.EventText4.Text = SetupInfoTemp.EventText4
        ControlMain.EventText5.Text = SetupInfoTemp.EventText5
        ControlMain.EventText6.Text = SetupInfoTemp.EventText6
        ControlMain.EventText7.Text = SetupInfoTemp.EventText7

        ControlMain.EventText8.Text = SetupInfoTemp.EventText8

        ' Any value other than "Not Used" counts as in use, including Nothing, because in Visual
        ' Basic Nothing compared with a string is treated as an empty string.
        If SetupInfoTemp.OutButton1 = "Not Used" Then
            ControlMain.EventText1.Visible = False
            ControlMain.EventBtn1.Visible = False
            ' The profile editor's event combo box and label are not in the reset list, so this
            ' branch is the only place that hides them.
            ProfileEditor.EventCmboBx1.Visible = False
            ProfileEditor.EventOutLbl1.Visible = False
        Else
            ControlMain.EventText1.Visible = True
            ControlMain.EventBtn1.Visible = True
            ' The data-log event group is shown by the first output in use, and no branch hides it
            ' again. It ends up visible only if the reset hid it and at least one output is in
            ' use.
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx1.Visible = True
            ' The replacements run in order: line feed, then carriage return, then the pair. For
            ' example, "Door" CR LF "Open" becomes "Door" CR " Open", then "Door  Open" with two
            ' spaces, and the last replacement finds nothing to change. EventText1 must not be
            ' Nothing here, because ToString is called on it.
            DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx1.Visible = True
            ProfileEditor.EventOutLbl1.Visible = True
            ' The profile editor label gets the event text with its line breaks intact, unlike the
            ' single-line data-log checkbox caption above.
            ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1
        End If
        ' Outputs 2 through 8 follow the same pattern as output 1: the main form text and button,
        ' the data-log checkbox with line breaks turned into spaces, and the profile editor combo
        ' box and label.
        If SetupInfoTemp.OutButton2 = "Not Used" Then
            ControlMain.EventText2.Visible = False
            ControlMain.EventBtn2.Visible = False
            ProfileEditor.EventCmboBx2.Visible = False
            ProfileEditor.EventOutLbl2.Visible = False
        Else
            ControlMain.EventText2.Visible = True
            ControlMain.EventBtn2.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx2.Visible = True
            DataLogSetup.EventOutCkBx2.Text = SetupInfoTemp.EventText2.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx2.Visible = True
            ProfileEditor.EventOutLbl2.Visible = True
            ProfileEditor.EventOutLbl2.Text = SetupInfoTemp.EventText2

        End If
        If SetupInfoTemp.OutButton3 = "Not Used" Then
            ControlMain.EventText3.Visible = False
            ControlMain.EventBtn3.Visible = False
            ProfileEditor.EventCmboBx3.Visible = False
            ProfileEditor.EventOutLbl3.Visible = False
        Else
            ControlMain.EventText3.Visible = True
            ControlMain.EventBtn3.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx3.Visible = True
            DataLogSetup.EventOutCkBx3.Text = SetupInfoTemp.EventText3.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx3.Visible = True
            ProfileEditor.EventOutLbl3.Visible = True
            ProfileEditor.EventOutLbl3.Text = SetupInfoTemp.EventText3

        End If
        If SetupInfoTemp.OutButton4 = "Not Used" Then
            ControlMain.EventText4.Visible = False
            ControlMain.EventBtn4.Visible = False
            ProfileEditor.EventCmboBx4.Visible = False
            ProfileEditor.EventOutLbl4.Visible = False
        Else
            ControlMain.EventText4.Visible = True
            ControlMain.EventBtn4.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx4.Visible = True
            DataLogSetup.EventOutCkBx4.Text = SetupInfoTemp.EventText4.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx4.Visible = True
            ProfileEditor.EventOutLbl4.Visible = True
            ProfileEditor.EventOutLbl4.Text = SetupInfoTemp.EventText4
        End If
        If SetupInfoTemp.OutButton5 = "Not Used" Then
            ControlMain.EventText5.Visible = False
            ControlMain.EventBtn5.Visible = False
            ProfileEditor.EventCmboBx5.Visible = False
            ProfileEditor.EventOutLbl5.Visible = False
        Else
            ControlMain.EventText5.Visible = True
            ControlMain.EventBtn5.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx5.Visible = True
            DataLogSetup.EventOutCkBx5.Text = SetupInfoTemp.EventText5.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx5.Visible = True
            ProfileEditor.EventOutLbl5.Visible = True
            ProfileEditor.EventOutLbl5.Text = SetupInfoTemp.EventText5
        End If
        If SetupInfoTemp.OutButton6 = "Not Used" Then
            ControlMain.EventText6.Visible = False
            ControlMain.EventBtn6.Visible = False
            ProfileEditor.EventCmboBx6.Visible = False
            ProfileEditor.EventOutLbl6.Visible = False
        Else
            ControlMain.EventText6.Visible = True
            ControlMain.EventBtn6.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx6.Visible = True
            DataLogSetup.EventOutCkBx6.Text = SetupInfoTemp.EventText6.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx6.Visible = True
            ProfileEditor.EventOutLbl6.Visible = True
            ProfileEditor.EventOutLbl6.Text = SetupInfoTemp.EventText6
        End If
        If SetupInfoTemp.OutButton7 = "Not Used" Then
            ControlMain.EventText7.Visible = False
            ControlMain.EventBtn7.Visible = False
            ProfileEditor.EventCmboBx7.Visible = False
            ProfileEditor.EventOutLbl7.Visible = False
        Else
            ControlMain.EventText7.Visible = True
            ControlMain.EventBtn7.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx7.Visible = True
            DataLogSetup.EventOutCkBx7.Text = SetupInfoTemp.EventText7.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx7.Visible = True
            ProfileEditor.EventOutLbl7.Visible = True
            ProfileEditor.EventOutLbl7.Text = SetupInfoTemp.EventText7

        End If
        If SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventText8.Visible = False
            ControlMain.EventBtn8.Visible = False
            ProfileEditor.EventCmboBx8.Visible = False
            ProfileEditor.EventOutLbl8.Visible = False
        Else
            ControlMain.EventText8.Visible = True
            ControlMain.EventBtn8.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx8.Visible = True
            DataLogSetup.EventOutCkBx8.Text = SetupInfoTemp.EventText8.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx8.Visible = True
            ProfileEditor.EventOutLbl8.Visible = True
            ProfileEditor.EventOutLbl8.Text = SetupInfoTemp.EventText8

        End If
        ' And evaluates all eight comparisons, so the main event group is hidden only when every
        ' output reads "Not Used". For example, if only OutButton5 is in use, the group stays
        ' visible.
        If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And SetupInfoTemp.OutButton3 = "Not Used" And SetupInfoTemp.OutButton4 = "Not Used" And SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventGrpBx.Visible = False
        Else
            ControlMain.EventGrpBx.Visible = True
        End If
    End Sub

End Class
