Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class SetupExit2

    ''' <summary>
    ''' Copies the edited loop layout from SetupEdit into SetupInfoTemp, then hides every
    ''' layout-dependent control and shows or renames only those the chosen layout uses.
    ''' ControlMain, ControlForm and DataLogSetup are the passed instances. Control1, ProfileEditor,
    ''' Tune, SetupGraph, SoftAlarms, Alarm1, Alarm2 and MainStartup are reached through their
    ''' default form instances.
    ''' </summary>
    Public Shared Sub MC4TInitEdit(SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupEdit As MCT4SetupEdit, ControlForm As Control1, DataLogSetup As DataLogSetup, DataLogSettingsTemp As DataLogSettings)

        ' SelectedIndex is -1 when nothing is chosen. No case of either Select then matches, and
        ' the ZoneButton1-3 flags keep their earlier values.
        SetupInfoTemp.MCT4Config = SetupEdit.CtrlTypeCmBx.SelectedIndex

        ' The layouts handled here use at most three zones, so zones 4-6 are always switched off.
        SetupInfoTemp.ZoneButton4 = "NO"
        ' The later tests compare these flags with the exact text "YES" or "NO", so a flag holding
        ' any other text counts as neither. For zones 4-6 that makes no difference inside this
        ' method, because it reads none of them again.
        SetupInfoTemp.ZoneButton5 = "NO"
        ' ZoneButton4-6 are only stored on SetupInfoTemp. No chart series, soft alarm group or
        ' zone slot below depends on them.
        SetupInfoTemp.ZoneButton6 = "NO"


        ' The cascade flags are cleared before any layout is applied. No layout in this method
        ' sets them to True.
        Setup.Cascade1 = False
        ' Setup.Cascade1 is held outside SetupInfoTemp, so clearing it changes state that other
        ' code can see. CascadeUsed1 is the copy kept with this setup. Every write to the pair in
        ' this method sets both together.
        SetupInfoTemp.CascadeUsed1 = False

        ' The second cascade follows the same pattern. Setup.Cascade2 and CascadeUsed2 are cleared
        ' together here and again straight after MCT4Set.Labels.
        Setup.Cascade2 = False
        SetupInfoTemp.CascadeUsed2 = False


        ' The unit labels feed ProfileUnits, Unit and LoopUnits alike, so all three hold the same
        ' text after this point.
        ControlMain.ProfileUnits1 = SetupEdit.CntrlUnitLbl1.Text
        ' Units for loops 2 and 3 are copied even when the chosen layout uses fewer zones.
        ' ControlMain therefore holds all three label texts whatever MCT4Config is.
        ControlMain.ProfileUnits2 = SetupEdit.CntrlUnitLbl2.Text
        ControlMain.ProfileUnits3 = SetupEdit.CntrlUnitLbl3.Text

        ' SetupInfoTemp takes its profile units from ControlMain, which was filled from
        ' CntrlUnitLbl1-3 just above, so the two objects agree on the unit text.
        SetupInfoTemp.ProfileUnits1 = ControlMain.ProfileUnits1
        SetupInfoTemp.ProfileUnits2 = ControlMain.ProfileUnits2
        SetupInfoTemp.ProfileUnits3 = ControlMain.ProfileUnits3

        ' The loop types are taken from the text the editor displays in LoopLbl1-3. They are
        ' stored as they stand and are not checked against the chosen MCT4Config.
        SetupInfoTemp.LoopType1 = SetupEdit.LoopLbl1.Text
        SetupInfoTemp.LoopType2 = SetupEdit.LoopLbl2.Text
        SetupInfoTemp.LoopType3 = SetupEdit.LoopLbl3.Text

        ' Unit1-3 and LoopUnits1-3 are read from the same labels, here and again after
        ' MCT4Set.Labels. The later Unit1 = LoopUnits1 and Unit3 = LoopUnits3 assignments in the
        ' layout branches therefore leave the text unchanged.
        SetupInfoTemp.Unit1 = SetupEdit.CntrlUnitLbl1.Text
        SetupInfoTemp.Unit2 = SetupEdit.CntrlUnitLbl2.Text
        SetupInfoTemp.Unit3 = SetupEdit.CntrlUnitLbl3.Text

        SetupInfoTemp.LoopUnits1 = SetupEdit.CntrlUnitLbl1.Text
        SetupInfoTemp.LoopUnits2 = SetupEdit.CntrlUnitLbl2.Text
        SetupInfoTemp.LoopUnits3 = SetupEdit.CntrlUnitLbl3.Text

        'decimal precision of the temperature, process and percent readings
        SetupInfoTemp.InputScale = SetupEdit.InputScaleCmBx.SelectedIndex

        ' The combo index itself is used as the precision for all three reading kinds. The order
        ' of the InputScaleCmBx items must therefore match the precision each index stands for. A
        ' -1 index is passed on unchanged.
        ControlMain.modbusProcessor.TemperatureDecimalPrecision = SetupInfoTemp.InputScale
        ' After these three lines the temperature, process and percent precisions are always
        ' equal. The setup offers no separate choice per reading kind.
        ControlMain.modbusProcessor.ProcessDecimalPrecision = SetupInfoTemp.InputScale
        ControlMain.modbusProcessor.PercentDecimalPrecision = SetupInfoTemp.InputScale

        ' The PV numbers flow from ControlMain into SetupInfoTemp, the reverse of the units above,
        ' which flow from the editor into ControlMain and then into SetupInfoTemp.
        SetupInfoTemp.PV1Number = ControlMain.PV1Number
        ' Nothing in this method changes ControlMain.PV1Number-PV3Number. The second copy after
        ' MCT4Set.Labels picks up any change that call makes to them, because it receives
        ' ControlMain as well.
        SetupInfoTemp.PV2Number = ControlMain.PV2Number
        SetupInfoTemp.PV3Number = ControlMain.PV3Number


        ' The eight alarm check boxes and names are copied as entered, whatever the loop layout.
        SetupInfoTemp.AlarmUsed1 = SetupEdit.AlmCkBx1.Checked
        ' AlarmUsed1-8 later decide, one alarm each, whether that alarm's ControlMain label and
        ' status, its Alarm1 or Alarm2 group and its data-log checkboxes are shown. The
        ' ControlMain alarm group and the two menu items depend on the alarms taken as a group.
        SetupInfoTemp.AlarmUsed2 = SetupEdit.AlmCkBx2.Checked
        SetupInfoTemp.AlarmUsed3 = SetupEdit.AlmCkBx3.Checked
        SetupInfoTemp.AlarmUsed4 = SetupEdit.AlmCkBx4.Checked
        SetupInfoTemp.AlarmUsed5 = SetupEdit.AlmCkBx5.Checked
        SetupInfoTemp.AlarmUsed6 = SetupEdit.AlmCkBx6.Checked
        SetupInfoTemp.AlarmUsed7 = SetupEdit.AlmCkBx7.Checked
        SetupInfoTemp.AlarmUsed8 = SetupEdit.AlmCkBx8.Checked

        ' Names are copied without trimming or checks. An empty text box stores an empty name, and
        ' for alarms 1 and 2 that empty name still reaches AlarmLbl1 and AlarmLbl2, since those
        ' two are written without any condition.
        SetupInfoTemp.AlarmName1 = SetupEdit.AlmTxBx1.Text
        SetupInfoTemp.AlarmName2 = SetupEdit.AlmTxBx2.Text
        SetupInfoTemp.AlarmName3 = SetupEdit.AlmTxBx3.Text
        SetupInfoTemp.AlarmName4 = SetupEdit.AlmTxBx4.Text
        SetupInfoTemp.AlarmName5 = SetupEdit.AlmTxBx5.Text
        SetupInfoTemp.AlarmName6 = SetupEdit.AlmTxBx6.Text
        SetupInfoTemp.AlarmName7 = SetupEdit.AlmTxBx7.Text
        SetupInfoTemp.AlarmName8 = SetupEdit.AlmTxBx8.Text

        ' This renames the startup button for this controller. An F4tNumber outside 1-50 changes
        ' nothing, and any exception is discarded so the rest of the method still runs.
        Try
            ' F4tNumber and F4tName are not read from SetupEdit here; they are whatever
            ' SetupInfoTemp already held when it was passed in. For example, F4tNumber 7 with
            ' F4tName "Line A" sets MainStartup.F4T7 to "Line A" and leaves the other 49 buttons
            ' untouched.
            Select Case SetupInfoTemp.F4tNumber
                Case 1
                    ' MainStartup is reached through its default form instance, so the change is
                    ' made on that instance only.
                    MainStartup.F4T1.Text = SetupInfoTemp.F4tName
                Case 2
                    MainStartup.F4T2.Text = SetupInfoTemp.F4tName
                Case 3
                    MainStartup.F4T3.Text = SetupInfoTemp.F4tName
                Case 4
                    MainStartup.F4T4.Text = SetupInfoTemp.F4tName
                Case 5
                    MainStartup.F4T5.Text = SetupInfoTemp.F4tName
                Case 6
                    MainStartup.F4T6.Text = SetupInfoTemp.F4tName
                Case 7
                    MainStartup.F4T7.Text = SetupInfoTemp.F4tName
                Case 8
                    MainStartup.F4T8.Text = SetupInfoTemp.F4tName
                Case 9
                    MainStartup.F4T9.Text = SetupInfoTemp.F4tName
                Case 10
                    MainStartup.F4T10.Text = SetupInfoTemp.F4tName
                Case 11
                    MainStartup.F4T11.Text = SetupInfoTemp.F4tName
                Case 12
                    MainStartup.F4T12.Text = SetupInfoTemp.F4tName
                Case 13
                    MainStartup.F4T13.Text = SetupInfoTemp.F4tName
                Case 14
                    MainStartup.F4T14.Text = SetupInfoTemp.F4tName
                Case 15
                    MainStartup.F4T15.Text = SetupInfoTemp.F4tName
                Case 16
                    MainStartup.F4T16.Text = SetupInfoTemp.F4tName
                Case 17
                    MainStartup.F4T17.Text = SetupInfoTemp.F4tName
                Case 18
                    MainStartup.F4T18.Text = SetupInfoTemp.F4tName
                Case 19
                    MainStartup.F4T19.Text = SetupInfoTemp.F4tName
                Case 20
                    MainStartup.F4T20.Text = SetupInfoTemp.F4tName
                Case 21
                    MainStartup.F4T21.Text = SetupInfoTemp.F4tName
                Case 22
                    MainStartup.F4T22.Text = SetupInfoTemp.F4tName
                Case 23
                    MainStartup.F4T23.Text = SetupInfoTemp.F4tName
                Case 24
                    MainStartup.F4T24.Text = SetupInfoTemp.F4tName
                Case 25
                    MainStartup.F4T25.Text = SetupInfoTemp.F4tName
                Case 26
                    MainStartup.F4T26.Text = SetupInfoTemp.F4tName
                Case 27
                    MainStartup.F4T27.Text = SetupInfoTemp.F4tName
                Case 28
                    MainStartup.F4T28.Text = SetupInfoTemp.F4tName
                Case 29
                    MainStartup.F4T29.Text = SetupInfoTemp.F4tName
                Case 30
                    MainStartup.F4T30.Text = SetupInfoTemp.F4tName
                Case 31
                    MainStartup.F4T31.Text = SetupInfoTemp.F4tName
                Case 32
                    MainStartup.F4T32.Text = SetupInfoTemp.F4tName
                Case 33
                    MainStartup.F4T33.Text = SetupInfoTemp.F4tName
                Case 34
                    MainStartup.F4T34.Text = SetupInfoTemp.F4tName
                Case 35
                    MainStartup.F4T35.Text = SetupInfoTemp.F4tName
                Case 36
                    MainStartup.F4T36.Text = SetupInfoTemp.F4tName
                Case 37
                    MainStartup.F4T37.Text = SetupInfoTemp.F4tName
                Case 38
                    MainStartup.F4T38.Text = SetupInfoTemp.F4tName
                Case 39
                    MainStartup.F4T39.Text = SetupInfoTemp.F4tName
                Case 40
                    MainStartup.F4T40.Text = SetupInfoTemp.F4tName
                Case 41
                    MainStartup.F4T41.Text = SetupInfoTemp.F4tName
                Case 42
                    MainStartup.F4T42.Text = SetupInfoTemp.F4tName
                Case 43
                    MainStartup.F4T43.Text = SetupInfoTemp.F4tName
                Case 44
                    MainStartup.F4T44.Text = SetupInfoTemp.F4tName
                Case 45
                    MainStartup.F4T45.Text = SetupInfoTemp.F4tName
                Case 46
                    MainStartup.F4T46.Text = SetupInfoTemp.F4tName
                Case 47
                    MainStartup.F4T47.Text = SetupInfoTemp.F4tName
                Case 48
                    MainStartup.F4T48.Text = SetupInfoTemp.F4tName
                Case 49
                    MainStartup.F4T49.Text = SetupInfoTemp.F4tName
                Case 50
                    MainStartup.F4T50.Text = SetupInfoTemp.F4tName
            End Select
        Catch ex As Exception
        End Try

        ' The ZoneButton1-3 flags set here drive the chart series, soft alarm groups and zone
        ' value slots further down.
        Select Case SetupInfoTemp.MCT4Config
            ' Whatever ZoneName1 holds at this point is what MCT4Set.Labels sees. In layout 0,
            ' ZoneName2 and ZoneName3 still carry the values SetupInfoTemp came in with when that
            ' call runs, because only the later re-read refreshes them.
            Case 0
                SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text

                ' Only zone 1 is used in this layout.
                SetupInfoTemp.ZoneButton1 = "YES"
                SetupInfoTemp.ZoneButton2 = "NO"
                SetupInfoTemp.ZoneButton3 = "NO"
            ' Layouts 1 and 2 both switch zones 1 and 2 on and zone 3 off. In this Select the only
            ' difference is that layout 1 also records CntrlTxBx2 as CASInnerName1.
            Case 1
                SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text

                ' In layout 1, CntrlTxBx2 feeds both ZoneName2 and CASInnerName1, so the two hold
                ' the same text. Later, CascadeInner1 takes ZoneName2 and MonitorLbl1 takes
                ' CASInnerName1, so both show the same inner-loop name.
                SetupInfoTemp.ZoneName2 = SetupEdit.CntrlTxBx2.Text

                ' CASInnerName1 is set only in layout 1 and CASInnerName2 only in layout 3. Other
                ' layouts leave the stored inner names untouched.
                SetupInfoTemp.CASInnerName1 = SetupEdit.CntrlTxBx2.Text

                SetupInfoTemp.ZoneButton1 = "YES"
                SetupInfoTemp.ZoneButton2 = "YES"
                SetupInfoTemp.ZoneButton3 = "NO"

            Case 2
                SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text

                SetupInfoTemp.ZoneName2 = SetupEdit.CntrlTxBx2.Text

                SetupInfoTemp.ZoneButton1 = "YES"
                SetupInfoTemp.ZoneButton2 = "YES"
                SetupInfoTemp.ZoneButton3 = "NO"

            ' Layout 3 turns on all three zone flags, but its display further down puts ZoneName3
            ' in the second slot. ZoneName2 is stored without being shown as a zone.
            Case 3
                SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text

                SetupInfoTemp.ZoneName2 = SetupEdit.CntrlTxBx2.Text

                ' In this layout CntrlTxBx3 supplies both CASInnerName2 and ZoneName3.
                SetupInfoTemp.CASInnerName2 = SetupEdit.CntrlTxBx3.Text
                SetupInfoTemp.ZoneName3 = SetupEdit.CntrlTxBx3.Text

                SetupInfoTemp.ZoneButton1 = "YES"
                SetupInfoTemp.ZoneButton2 = "YES"
                SetupInfoTemp.ZoneButton3 = "YES"

            ' Layout 4 takes the three zone names straight from the three text boxes and sets no
            ' cascade name. This matches the three independent loops the second Select builds.
            Case 4

                SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text

                SetupInfoTemp.ZoneName2 = SetupEdit.CntrlTxBx2.Text

                SetupInfoTemp.ZoneName3 = SetupEdit.CntrlTxBx3.Text

                SetupInfoTemp.ZoneButton1 = "YES"
                SetupInfoTemp.ZoneButton2 = "YES"
                SetupInfoTemp.ZoneButton3 = "YES"
        End Select

        ' Control1 here is the form's default instance, not the ControlForm parameter. The cascade
        ' flags are cleared again right after the call, so any cascade flag the call sets does not
        ' survive past this point.
        MCT4Set.Labels(SetupInfoTemp, ControlMain, Control1, DataLogSettingsTemp, DataLogSetup)
        Setup.Cascade1 = False
        SetupInfoTemp.CascadeUsed1 = False

        Setup.Cascade2 = False
        SetupInfoTemp.CascadeUsed2 = False


        ' Zone names, units, loop types and PV numbers are re-read from the editor after
        ' MCT4Set.Labels. Whatever that call left in these fields is replaced. All three text
        ' boxes are read whatever the layout, so ZoneName3 always reflects CntrlTxBx3 even for
        ' single or dual loops. CASInnerName1/2 are not re-read and keep the values from the first
        ' Select.
        SetupInfoTemp.ZoneName1 = SetupEdit.CntrlTxBx1.Text
        SetupInfoTemp.ZoneName2 = SetupEdit.CntrlTxBx2.Text
        SetupInfoTemp.ZoneName3 = SetupEdit.CntrlTxBx3.Text

        ' Re-applying the units here replaces any unit text MCT4Set.Labels may have written to
        ' ControlMain.ProfileUnits1-3 with the editor's own labels.
        ControlMain.ProfileUnits1 = SetupEdit.CntrlUnitLbl1.Text
        ControlMain.ProfileUnits2 = SetupEdit.CntrlUnitLbl2.Text
        ControlMain.ProfileUnits3 = SetupEdit.CntrlUnitLbl3.Text

        SetupInfoTemp.ProfileUnits1 = ControlMain.ProfileUnits1
        SetupInfoTemp.ProfileUnits2 = ControlMain.ProfileUnits2
        SetupInfoTemp.ProfileUnits3 = ControlMain.ProfileUnits3

        SetupInfoTemp.LoopType1 = SetupEdit.LoopLbl1.Text
        SetupInfoTemp.LoopType2 = SetupEdit.LoopLbl2.Text
        SetupInfoTemp.LoopType3 = SetupEdit.LoopLbl3.Text

        SetupInfoTemp.Unit1 = SetupEdit.CntrlUnitLbl1.Text
        SetupInfoTemp.Unit2 = SetupEdit.CntrlUnitLbl2.Text
        SetupInfoTemp.Unit3 = SetupEdit.CntrlUnitLbl3.Text

        SetupInfoTemp.LoopUnits1 = SetupEdit.CntrlUnitLbl1.Text
        SetupInfoTemp.LoopUnits2 = SetupEdit.CntrlUnitLbl2.Text
        SetupInfoTemp.LoopUnits3 = SetupEdit.CntrlUnitLbl3.Text

        ' The PV numbers are copied again so that SetupInfoTemp matches ControlMain after
        ' MCT4Set.Labels, which was handed both objects.
        SetupInfoTemp.PV1Number = ControlMain.PV1Number
        SetupInfoTemp.PV2Number = ControlMain.PV2Number
        SetupInfoTemp.PV3Number = ControlMain.PV3Number


        ' This repeats after MCT4Set.Labels with the same F4tName, which this method never
        ' changes.
        Try
            Select Case SetupInfoTemp.F4tNumber
                Case 1
                    MainStartup.F4T1.Text = SetupInfoTemp.F4tName
                Case 2
                    MainStartup.F4T2.Text = SetupInfoTemp.F4tName
                Case 3
                    MainStartup.F4T3.Text = SetupInfoTemp.F4tName
                Case 4
                    MainStartup.F4T4.Text = SetupInfoTemp.F4tName
                Case 5
                    MainStartup.F4T5.Text = SetupInfoTemp.F4tName
                Case 6
                    MainStartup.F4T6.Text = SetupInfoTemp.F4tName
                Case 7
                    MainStartup.F4T7.Text = SetupInfoTemp.F4tName
                Case 8
                    MainStartup.F4T8.Text = SetupInfoTemp.F4tName
                Case 9
                    MainStartup.F4T9.Text = SetupInfoTemp.F4tName
                Case 10
                    MainStartup.F4T10.Text = SetupInfoTemp.F4tName
                Case 11
                    MainStartup.F4T11.Text = SetupInfoTemp.F4tName
                Case 12
                    MainStartup.F4T12.Text = SetupInfoTemp.F4tName
                Case 13
                    MainStartup.F4T13.Text = SetupInfoTemp.F4tName
                Case 14
                    MainStartup.F4T14.Text = SetupInfoTemp.F4tName
                Case 15
                    MainStartup.F4T15.Text = SetupInfoTemp.F4tName
                Case 16
                    MainStartup.F4T16.Text = SetupInfoTemp.F4tName
                Case 17
                    MainStartup.F4T17.Text = SetupInfoTemp.F4tName
                Case 18
                    MainStartup.F4T18.Text = SetupInfoTemp.F4tName
                Case 19
                    MainStartup.F4T19.Text = SetupInfoTemp.F4tName
                Case 20
                    MainStartup.F4T20.Text = SetupInfoTemp.F4tName
                Case 21
                    MainStartup.F4T21.Text = SetupInfoTemp.F4tName
                Case 22
                    MainStartup.F4T22.Text = SetupInfoTemp.F4tName
                Case 23
                    MainStartup.F4T23.Text = SetupInfoTemp.F4tName
                Case 24
                    MainStartup.F4T24.Text = SetupInfoTemp.F4tName
                Case 25
                    MainStartup.F4T25.Text = SetupInfoTemp.F4tName
                Case 26
                    MainStartup.F4T26.Text = SetupInfoTemp.F4tName
                Case 27
                    MainStartup.F4T27.Text = SetupInfoTemp.F4tName
                Case 28
                    MainStartup.F4T28.Text = SetupInfoTemp.F4tName
                Case 29
                    MainStartup.F4T29.Text = SetupInfoTemp.F4tName
                Case 30
                    MainStartup.F4T30.Text = SetupInfoTemp.F4tName
                Case 31
                    MainStartup.F4T31.Text = SetupInfoTemp.F4tName
                Case 32
                    MainStartup.F4T32.Text = SetupInfoTemp.F4tName
                Case 33
                    MainStartup.F4T33.Text = SetupInfoTemp.F4tName
                Case 34
                    MainStartup.F4T34.Text = SetupInfoTemp.F4tName
                Case 35
                    MainStartup.F4T35.Text = SetupInfoTemp.F4tName
                Case 36
                    MainStartup.F4T36.Text = SetupInfoTemp.F4tName
                Case 37
                    MainStartup.F4T37.Text = SetupInfoTemp.F4tName
                Case 38
                    MainStartup.F4T38.Text = SetupInfoTemp.F4tName
                Case 39
                    MainStartup.F4T39.Text = SetupInfoTemp.F4tName
                Case 40
                    MainStartup.F4T40.Text = SetupInfoTemp.F4tName
                Case 41
                    MainStartup.F4T41.Text = SetupInfoTemp.F4tName
                Case 42
                    MainStartup.F4T42.Text = SetupInfoTemp.F4tName
                Case 43
                    MainStartup.F4T43.Text = SetupInfoTemp.F4tName
                Case 44
                    MainStartup.F4T44.Text = SetupInfoTemp.F4tName
                Case 45
                    MainStartup.F4T45.Text = SetupInfoTemp.F4tName
                Case 46
                    MainStartup.F4T46.Text = SetupInfoTemp.F4tName
                Case 47
                    MainStartup.F4T47.Text = SetupInfoTemp.F4tName
                Case 48
                    MainStartup.F4T48.Text = SetupInfoTemp.F4tName
                Case 49
                    MainStartup.F4T49.Text = SetupInfoTemp.F4tName
                Case 50
                    MainStartup.F4T50.Text = SetupInfoTemp.F4tName
            End Select
        Catch ex As Exception
        End Try

        ' Every layout-dependent control is hidden first. The chart, alarm, event and layout
        ' sections below then show only what applies. A control that is not reset here keeps its
        ' visibility from the previous configuration.
        Control1.ControlGrpBx1.Visible = False
        Control1.ControlGrpBx2.Visible = False
        Control1.ControlGrpBx3.Visible = False
        ' Of the Control1 groups, only ControlGrpBx1 is shown again below, and only in layouts 0
        ' and 3. ControlGrpBx2-4 stay hidden in every layout handled here.
        Control1.ControlGrpBx4.Visible = False

        ' ProfileEditor.ControlGrpBx1 is shown again in layouts 0 and 3, and ControlGrpBx3 in
        ' layout 4. ControlGrpBx2 and ControlGrpBx4 are not shown again in this method.
        ProfileEditor.ControlGrpBx1.Visible = False
        ProfileEditor.ControlGrpBx2.Visible = False
        ProfileEditor.ControlGrpBx3.Visible = False
        ProfileEditor.ControlGrpBx4.Visible = False


        ' Monitor1 and MonitorLbl1 come back only in layout 1, and Monitor2 and MonitorLbl2 only
        ' in layout 3. In each case they carry the inner loop of a cascade.
        Control1.MonitorLbl1.Visible = False
        Control1.Monitor1.Visible = False
        Control1.MonitorLbl2.Visible = False
        Control1.Monitor2.Visible = False

        ' SingleSPCkBx1 is shown again only in layout 1, and SingleSPCkBx2 only in layout 3,
        ' matching the two cascade layouts.
        Control1.SingleSPCkBx1.Visible = False
        Control1.SingleSPCkBx2.Visible = False

        ' Zone slots 1-3 are turned back on by the zone-flag checks and by the layout Select
        ' below. The Zone4 label and value are not shown again in this method.
        ControlMain.Zone1Lbl.Visible = False
        ControlMain.ZoneValue1.Visible = False

        ControlMain.Zone2Lbl.Visible = False
        ControlMain.ZoneValue2.Visible = False

        ControlMain.Zone3Lbl.Visible = False
        ControlMain.ZoneValue3.Visible = False

        ControlMain.Zone4Lbl.Visible = False
        ControlMain.ZoneValue4.Visible = False

        ' Of each setpoint slot, only SPValue and SPLbl are shown again below. SP1Value-SP4Value,
        ' SPLabel1-4 and SPBtn1-4 stay hidden until the method ends, and slot 4 stays fully
        ' hidden.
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

        ' The heat power label and value for slots 1-3 come back with their loops in the layout
        ' Select. Slot 4 stays hidden.
        ControlMain.PIDHeatLbl1.Visible = False
        ControlMain.PIDHeatLbl2.Visible = False
        ControlMain.PIDHeatLbl3.Visible = False
        ControlMain.PIDHeatLbl4.Visible = False

        ControlMain.PIDHeatValue1.Visible = False
        ControlMain.PIDHeatValue2.Visible = False
        ControlMain.PIDHeatValue3.Visible = False
        ControlMain.PIDHeatValue4.Visible = False

        ' None of the cool power labels or values is shown again in this method. No layout handled
        ' here displays cooling power, and the cool chart series are only ever disabled.
        ControlMain.PIDCoolLbl1.Visible = False
        ControlMain.PIDCoolLbl2.Visible = False
        ControlMain.PIDCoolLbl3.Visible = False
        ControlMain.PIDCoolLbl4.Visible = False

        ControlMain.PIDCoolValue1.Visible = False
        ControlMain.PIDCoolValue2.Visible = False
        ControlMain.PIDCoolValue3.Visible = False
        ControlMain.PIDCoolValue4.Visible = False

        ' The current-SP pairs for slots 1-3 return with their loops below. Slot 4 stays hidden.
        ControlMain.CurSPValue1.Visible = False
        ControlMain.CurSPLbl1.Visible = False

        ControlMain.CurSPValue2.Visible = False
        ControlMain.CurSPLbl2.Visible = False

        ControlMain.CurSPValue3.Visible = False
        ControlMain.CurSPLbl3.Visible = False

        ControlMain.CurSPValue4.Visible = False
        ControlMain.CurSPLbl4.Visible = False

        ' CascadeInner1 and its value label are shown again only in layout 1. CascadeInner2 and
        ' CascadeInnerValueLbl2 remain hidden in every layout; layout 3 sets only CascadeInner2's
        ' text.
        ControlMain.CascadeInner1.Visible = False
        ControlMain.CascadeInnerValueLbl1.Visible = False
        ControlMain.CascadeInner2.Visible = False
        ControlMain.CascadeInnerValueLbl2.Visible = False

        ' Only two of these Tune groups are shown again. PIDGrpBx2 and OuterPIDGrpBx2 come back
        ' only in layout 3, and PIDGrpBx3 only in layout 4. PIDGrpBx1, PIDGrpBx4 and
        ' OuterPIDGrpBx1 stay hidden in every layout.
        Tune.PIDGrpBx1.Visible = False
        Tune.PIDGrpBx2.Visible = False
        Tune.PIDGrpBx3.Visible = False
        Tune.PIDGrpBx4.Visible = False
        Tune.OuterPIDGrpBx1.Visible = False
        Tune.OuterPIDGrpBx2.Visible = False

        ' Data-log group 1 is shown again in every layout 0-4, group 2 in layouts 2-4 and group 3
        ' in layout 4. Group 4 is not shown again.
        DataLogSetup.ControlGrpBx1.Visible = False
        DataLogSetup.ControlGrpBx2.Visible = False
        DataLogSetup.ControlGrpBx3.Visible = False
        DataLogSetup.ControlGrpBx4.Visible = False

        ' None of the eight input checkboxes is made visible again in this method. Layouts 0 and 3
        ' hide InputChkBx1 a second time inside their own Try blocks.
        DataLogSetup.InputChkBx1.Visible = False
        DataLogSetup.InputChkBx2.Visible = False
        DataLogSetup.InputChkBx3.Visible = False
        DataLogSetup.InputChkBx4.Visible = False
        DataLogSetup.InputChkBx5.Visible = False
        DataLogSetup.InputChkBx6.Visible = False
        DataLogSetup.InputChkBx7.Visible = False
        DataLogSetup.InputChkBx8.Visible = False

        ' LimitGrpBx1, LimitGrpBx2 and MonitorGrpBx stay hidden from here on.
        ' DataLogSetup.EventGrpBx reappears as soon as any event output is set to something other
        ' than "Not Used".
        DataLogSetup.LimitGrpBx1.Visible = False
        DataLogSetup.LimitGrpBx2.Visible = False
        DataLogSetup.MonitorGrpBx.Visible = False
        DataLogSetup.EventGrpBx.Visible = False

        ' Each EventOutCkBx becomes visible again only through its matching OutButton check, in
        ' either of the two event passes.
        DataLogSetup.EventOutCkBx1.Visible = False
        DataLogSetup.EventOutCkBx2.Visible = False
        DataLogSetup.EventOutCkBx3.Visible = False
        DataLogSetup.EventOutCkBx4.Visible = False
        DataLogSetup.EventOutCkBx5.Visible = False
        DataLogSetup.EventOutCkBx6.Visible = False
        DataLogSetup.EventOutCkBx7.Visible = False
        DataLogSetup.EventOutCkBx8.Visible = False

        ' These two are hidden once more, along with the other target and current SP checkboxes,
        ' just before the PV-name checks, which have the final say on them.
        DataLogSetup.TargetSPCkBx2.Visible = False
        DataLogSetup.CurrentSPCkBx2.Visible = False

        ' Each apply turns trend running back on and resets the graph units to the first entry.
        SetupGraph.TrendRunCkBx.Checked = True

        ' Setting SelectedIndex raises the combo box's SelectedIndexChanged event when the index
        ' actually changes, so any handler on SetupGraph runs at this point. With an empty item
        ' list the assignment throws, and nothing here catches it.
        SetupGraph.UnitsCmboBx.SelectedIndex = 0


        ' For example, in layout 2 ZoneButton1 and ZoneButton2 are "YES" and ZoneButton3 is "NO".
        ' Soft alarm groups 1 and 2 end visible, and 3-8 stay hidden from this reset.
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
        ' SetPointGrpBx is hidden here, and no later line in this method shows it.
        ControlMain.SetPointGrpBx.Visible = False

        ' EventGrpBx is shown here but set again by the event-output checks further down.
        ControlMain.ProfileGrpBx.Visible = True
        ControlMain.EventGrpBx.Visible = True

        ' Both profile menu items are shown for every layout, whatever ProfileUsed holds.
        ControlMain.ProfilesMenuItem.Visible = True
        MainStartup.ProfileEditorMenuItem.Visible = True

        ' The secondary axis title is fixed for every layout.
        ControlMain.Chart1.ChartAreas(0).AxisY2.Title = "Humidity % RH\Power %"

        ' Series(0), (1) and (2) are addressed by position, while the PID series are addressed by
        ' name. Reordering the chart's series collection changes which zone the positional lines
        ' act on. A series name that does not exist throws, and nothing in this part catches it.
        If SetupInfoTemp.ZoneButton1 = "YES" Then
            ' AxisEnabled.Auto lets the chart show the primary Y axis when a series is plotted on
            ' it, rather than forcing it on or off.
            ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto

            ' Only the zone-1 trace is re-enabled here. The PID 1 setpoint, current SP and power
            ' series are never turned back on by this method, only turned off in the Else branch.
            ControlMain.Chart1.Series(0).IsVisibleInLegend = True
            ControlMain.Chart1.Series(0).Enabled = True

            ' Soft alarm groups follow the zones: group 1 for zone 1, group 2 for zone 2, group 3
            ' for zone 3. Groups 4-8 stay hidden in every layout.
            SoftAlarms.AlarmGrpBx1.Visible = True
        Else
            ' Every layout 0-4 sets ZoneButton1 to "YES". This branch therefore runs only when no
            ' case matched and the flag already held another value.
            ControlMain.Zone1Lbl.Visible = False
            ControlMain.ZoneValue1.Visible = False

            ControlMain.Chart1.Series(0).IsVisibleInLegend = False
            ControlMain.Chart1.Series(0).Enabled = False

            ' The zone-1 PID series are disabled and taken out of the legend together with the
            ' zone trace, so a switched-off zone leaves none of its lines on the chart.
            ControlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 1 Current SP").Enabled = False

            ControlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = False

            ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = False

        End If

        ' Layouts 1-4 set ZoneButton2 to "YES". Only layout 0, or a flag carried in unchanged,
        ' leads to the Else branch.
        If SetupInfoTemp.ZoneButton2 = "YES" Then

            If Setup.Cascade1 = True Then
            End If

            ' The primary Y axis is switched to Auto whenever any zone is used. Nothing here
            ' disables it, so with no zone in use it keeps its earlier state.
            ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto

            ' As for zone 1, only the positional zone trace Series(1) is turned back on. The PID 2
            ' series are left as they were.
            ControlMain.Chart1.Series(1).IsVisibleInLegend = True
            ControlMain.Chart1.Series(1).Enabled = True

            SoftAlarms.AlarmGrpBx2.Visible = True
        Else
            ' Layout 0 is the only layout that sets ZoneButton2 to "NO", so this branch hides the
            ' second zone slot and its series for single-loop setups.
            ControlMain.ZoneValue2.Visible = False
            ControlMain.Zone2Lbl.Visible = False

            ControlMain.Chart1.Series(1).IsVisibleInLegend = False
            ControlMain.Chart1.Series(1).Enabled = False
            ControlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 2 Current SP").Enabled = False

            ControlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = False
            ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = False
        End If

        ' Zone 3's value appears in the Zone2 slot when ZoneLoopComboBox3 is 0 and in the Zone3
        ' slot otherwise. For layout 3 the Select further down forces the Zone2 slot on and Zone3
        ' off regardless of this choice.
        If SetupInfoTemp.ZoneButton3 = "YES" And SetupInfoTemp.ZoneButton1 = "YES" Then
            ' ZoneLoopComboBox3 is read from SetupInfoTemp, and this method never sets it. For
            ' example, with a value of 0 in layout 4, the Zone2 slot is made visible here, and the
            ' layout Select later shows the Zone3 slot as well.
            If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True
            Else
                ControlMain.ZoneValue3.Visible = True
                ControlMain.Zone3Lbl.Visible = True
            End If

            ' Series(2) is enabled only when zones 1 and 3 are both on, which is the case for
            ' layouts 3 and 4.
            ControlMain.Chart1.Series(2).IsVisibleInLegend = True
            ControlMain.Chart1.Series(2).Enabled = True

            ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
            SoftAlarms.AlarmGrpBx3.Visible = True
        ElseIf SetupInfoTemp.ZoneButton3 = "YES" And SetupInfoTemp.ZoneButton1 = "NO" Then
            ' No layout 0-4 produces ZoneButton3 "YES" together with ZoneButton1 "NO". This branch
            ' is reached only when the flags arrived that way and no case matched.
            If SetupInfoTemp.ZoneLoopComboBox3 = 0 Then
                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True
            Else
                ControlMain.ZoneValue3.Visible = True
                ControlMain.Zone3Lbl.Visible = True
            End If


            ' In this branch zone 3's data is charted through Series(0), and soft alarm group 1 is
            ' shown, instead of Series(2) and group 3.
            ControlMain.Chart1.Series(0).IsVisibleInLegend = True
            ControlMain.Chart1.Series(0).Enabled = True

            ControlMain.Chart1.ChartAreas(0).AxisY.Enabled = DataVisualization.Charting.AxisEnabled.Auto
            SoftAlarms.AlarmGrpBx1.Visible = True
        Else
            ' Only the Zone3 slot is hidden here. The Zone2 slot is governed by ZoneButton2 above.
            ControlMain.ZoneValue3.Visible = False
            ControlMain.Zone3Lbl.Visible = False

            ' For layouts 3 and 4 the first branch runs instead, so these lines take effect only
            ' when ZoneButton3 is not "YES", which is the case in layouts 0, 1 and 2.
            ControlMain.Chart1.Series(2).IsVisibleInLegend = False
            ControlMain.Chart1.Series(2).Enabled = False

            ControlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False

            ControlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False

            ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
            ControlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = False
            ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = False
            ControlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = False


            ' In this Else branch the PV3 and PV4 names are blanked, and ZoneButton3 is "YES" only
            ' in layouts 3 and 4. For layouts 0, 1 and 2 the PV3 title ends up empty, and the
            ' third target/current SP checkboxes further down are hidden because PV3Name is now
            ' "".
            SetupInfoTemp.PV3Name = ""
            SetupInfoTemp.PV4Name = ""

            ' The titles for PV1-PV3 are set again after the alarm section for every path, so the
            ' lasting effect of this group is on PV4Title, which gets the blank PV4Name.
            ControlMain.PV1Title = SetupInfoTemp.PV1Name
            ControlMain.PV2Title = SetupInfoTemp.PV2Name
            ControlMain.PV3Title = SetupInfoTemp.PV3Name
            ControlMain.PV4Title = SetupInfoTemp.PV4Name
        End If

        ' The event texts come from SetupInfoTemp, not from the editor. They are written before
        ' the visibility checks so that each output that stays visible shows its current name.
        ControlMain.EventText1.Text = SetupInfoTemp.EventText1
        ControlMain.EventText2.Text = SetupInfoTemp.EventText2
        ControlMain.EventText3.Text = SetupInfoTemp.EventText3
        ControlMain.EventText4.Text = SetupInfoTemp.EventText4
        ControlMain.EventText5.Text = SetupInfoTemp.EventText5
        ControlMain.EventText6.Text = SetupInfoTemp.EventText6
        ControlMain.EventText7.Text = SetupInfoTemp.EventText7
        ControlMain.EventText8.Text = SetupInfoTemp.EventText8
        ' The test is an exact string match against "Not Used". Any other value, including Nothing
        ' (which VB compares equal to ""), counts as a used output.
        If SetupInfoTemp.OutButton1 = "Not Used" Then
            ' A "Not Used" output hides its ControlMain and ProfileEditor controls but leaves
            ' DataLogSetup alone. Its data-log checkbox is already hidden by the reset near the
            ' top.
            ControlMain.EventText1.Visible = False
            ControlMain.EventBtn1.Visible = False
            ProfileEditor.EventCmboBx1.Visible = False
            ProfileEditor.EventOutLbl1.Visible = False
        Else
            ControlMain.EventText1.Visible = True
            ControlMain.EventBtn1.Visible = True

            ' DataLogSetup.EventGrpBx is only ever switched on in this pass. It ends visible if at
            ' least one of the eight outputs is used, and otherwise stays hidden from the reset.
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx1.Visible = True
            DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1
            ProfileEditor.EventCmboBx1.Visible = True
            ProfileEditor.EventOutLbl1.Visible = True
            ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1

        End If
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
            DataLogSetup.EventOutCkBx2.Text = SetupInfoTemp.EventText2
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
            DataLogSetup.EventOutCkBx3.Text = SetupInfoTemp.EventText3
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

            ProfileEditor.EventCmboBx4.Visible = True
            ProfileEditor.EventOutLbl4.Visible = True

            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx4.Visible = True
            DataLogSetup.EventOutCkBx4.Text = SetupInfoTemp.EventText4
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
            DataLogSetup.EventOutCkBx5.Text = SetupInfoTemp.EventText5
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
            DataLogSetup.EventOutCkBx6.Text = SetupInfoTemp.EventText6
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
            DataLogSetup.EventOutCkBx7.Text = SetupInfoTemp.EventText7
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
            DataLogSetup.EventOutCkBx8.Text = SetupInfoTemp.EventText8
            ProfileEditor.EventCmboBx8.Visible = True
            ProfileEditor.EventOutLbl8.Visible = True
            ProfileEditor.EventOutLbl8.Text = SetupInfoTemp.EventText8
        End If

        ' And binds tighter than Or, so this reads as (all eight outputs "Not Used") Or
        ' (ProfileUsed is False). The check at the end of the method sets the same group box again
        ' without the ProfileUsed term, and that later result is what remains.
        If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And
             SetupInfoTemp.OutButton3 = "Not Used" And SetupInfoTemp.OutButton4 = "Not Used" And
             SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And
             SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Or
             SetupInfoTemp.ProfileUsed = False Then
            ' For example, with OutButton1 "Heat" and ProfileUsed False, the group is hidden here.
            ' The final check at the end then shows it again, because one output is in use.
            ControlMain.EventGrpBx.Visible = False
        Else
            ControlMain.EventGrpBx.Visible = True

        End If

        ' Any exception in this block is discarded. The lines after the failing one are skipped
        ' silently, which can leave the data-log alarm boxes as they were instead of hidden.
        Try
            ' AlarmLbl1 and AlarmLbl2 are written without any condition, and Alarm1's labels copy
            ' ControlMain's labels, so both forms show the same text for alarms 1 and 2.
            ControlMain.AlarmLbl1.Text = SetupInfoTemp.AlarmName1
            Alarm1.AlarmLabel1.Text = ControlMain.AlarmLbl1.Text
            ControlMain.AlarmLbl2.Text = SetupInfoTemp.AlarmName2
            Alarm1.AlarmLabel2.Text = ControlMain.AlarmLbl2.Text
            ' For alarms 3-8 the name is copied only when the matching AlarmText is not Nothing.
            ' The test is on AlarmText, while the value copied is AlarmName.
            If SetupInfoTemp.AlarmText3 IsNot Nothing Then
                ' The labels for alarms 3 and 4 are on Alarm1, and those for alarms 5-8 are on
                ' Alarm2. Alarm 5's label there is named AlarmLbl5, while the others are
                ' AlarmLabel6-8.
                Alarm1.AlarmLabel3.Text = SetupInfoTemp.AlarmName3
            End If
            If SetupInfoTemp.AlarmText4 IsNot Nothing Then
                Alarm1.AlarmLabel4.Text = SetupInfoTemp.AlarmName4
            End If
            If SetupInfoTemp.AlarmText5 IsNot Nothing Then
                Alarm2.AlarmLbl5.Text = SetupInfoTemp.AlarmName5
            End If
            If SetupInfoTemp.AlarmText6 IsNot Nothing Then
                Alarm2.AlarmLabel6.Text = SetupInfoTemp.AlarmName6
            End If
            If SetupInfoTemp.AlarmText7 IsNot Nothing Then
                Alarm2.AlarmLabel7.Text = SetupInfoTemp.AlarmName7
            End If
            If SetupInfoTemp.AlarmText8 IsNot Nothing Then
                Alarm2.AlarmLabel8.Text = SetupInfoTemp.AlarmName8
            End If
            ' The data-log alarm boxes pair the alarms. Alarms 1-2 share AlarmGrpBx1, 3-4 share
            ' AlarmGrpBx2, 5-6 share AlarmGrpBx3 and 7-8 share AlarmGrpBx4. A box is shown below
            ' when either alarm of its pair is used.
            DataLogSetup.AlarmGrpBx1.Visible = False
            ' The AlarmUsed checks after this block only ever set these four data-log boxes to
            ' True. Hiding them here is what clears a box whose two alarms are both off.
            DataLogSetup.AlarmGrpBx2.Visible = False
            DataLogSetup.AlarmGrpBx3.Visible = False
            DataLogSetup.AlarmGrpBx4.Visible = False

            ' When AlarmText1 is Nothing, both captions are skipped and keep whatever text they
            ' had before.
            If SetupInfoTemp.AlarmText1 IsNot Nothing Then
                ' The alarm text is flattened to one line and the suffix goes on a second line.
                ' For example, "Over" & vbLf & "Temp" becomes "Over Temp" & vbLf & " High SP".
                DataLogSetup.AlarmHighCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " High SP"
                ' The Low SP caption follows the same pattern. With AlarmText1 "Over Temp" it
                ' reads "Over Temp", a line feed, then " Low SP".
                DataLogSetup.AlarmLowCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " Low SP"

            End If
            If SetupInfoTemp.AlarmText2 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText3 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx3.Text = SetupInfoTemp.AlarmText3.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx3.Text = SetupInfoTemp.AlarmText3.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText4 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx4.Text = SetupInfoTemp.AlarmText4.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx4.Text = SetupInfoTemp.AlarmText4.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText5 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx5.Text = SetupInfoTemp.AlarmText5.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx5.Text = SetupInfoTemp.AlarmText5.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText6 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx6.Text = SetupInfoTemp.AlarmText6.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx6.Text = SetupInfoTemp.AlarmText6.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText7 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx7.Text = SetupInfoTemp.AlarmText7.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx7.Text = SetupInfoTemp.AlarmText7.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText8 IsNot Nothing Then
                DataLogSetup.AlarmHighCkBx8.Text = SetupInfoTemp.AlarmText8.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx8.Text = SetupInfoTemp.AlarmText8.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
        Catch ex As Exception
        End Try


        ' Alarms 1-4 live on Alarm1 (AlarmGrpBx1-4) and alarms 5-8 on Alarm2 (GroupBox5-8).
        If SetupInfoTemp.AlarmUsed1 = False Then
            ' Hiding alarm 1 hides only its own data-log checkboxes. The shared AlarmGrpBx1 can
            ' still be shown by alarm 2's branch.
            ControlMain.AlarmLbl1.Visible = False
            ControlMain.AlarmStatus1.Visible = False
            Alarm1.AlarmGrpBx1.Visible = False

            DataLogSetup.AlarmHighCkBx1.Visible = False
            DataLogSetup.AlarmLowCkBx1.Visible = False
            DataLogSetup.AlarmStatCkBx1.Visible = False
        Else
            ControlMain.AlarmLbl1.Visible = True
            ' Alarm 1's label text is written here with no AlarmText test, unlike alarms 3-8.
            ControlMain.AlarmLbl1.Text = SetupInfoTemp.AlarmName1
            ControlMain.AlarmStatus1.Visible = True
            Alarm1.AlarmGrpBx1.Visible = True

            DataLogSetup.AlarmHighCkBx1.Visible = True
            DataLogSetup.AlarmLowCkBx1.Visible = True
            DataLogSetup.AlarmStatCkBx1.Visible = True
            ' For example, with AlarmUsed1 False and AlarmUsed2 True, this branch is skipped, but
            ' alarm 2's branch sets AlarmGrpBx1 to True. The box then shows only alarm 2's
            ' checkboxes.
            DataLogSetup.AlarmGrpBx1.Visible = True

        End If
        If SetupInfoTemp.AlarmUsed2 = False Then
            ControlMain.AlarmLbl2.Visible = False
            ControlMain.AlarmStatus2.Visible = False
            Alarm1.AlarmGrpBx2.Visible = False

            DataLogSetup.AlarmHighCkBx2.Visible = False
            DataLogSetup.AlarmLowCkBx2.Visible = False
            DataLogSetup.AlarmStatCkBx2.Visible = False
        Else
            ControlMain.AlarmLbl2.Visible = True
            ControlMain.AlarmLbl2.Text = SetupInfoTemp.AlarmName2
            ControlMain.AlarmStatus2.Visible = True
            Alarm1.AlarmGrpBx2.Visible = True

            DataLogSetup.AlarmHighCkBx2.Visible = True
            DataLogSetup.AlarmLowCkBx2.Visible = True
            DataLogSetup.AlarmStatCkBx2.Visible = True
            DataLogSetup.AlarmGrpBx1.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed3 = False Then
            ControlMain.AlarmLbl3.Visible = False
            ControlMain.AlarmStatus3.Visible = False
            Alarm1.AlarmGrpBx3.Visible = False

            DataLogSetup.AlarmHighCkBx3.Visible = False
            DataLogSetup.AlarmLowCkBx3.Visible = False
            DataLogSetup.AlarmStatCkBx3.Visible = False
        Else
            ControlMain.AlarmLbl3.Visible = True
            ' If AlarmText3 is Nothing, the label is shown but keeps whatever text it held before.
            If SetupInfoTemp.AlarmText3 IsNot Nothing Then
                ControlMain.AlarmLbl3.Text = SetupInfoTemp.AlarmName3
            End If
            ControlMain.AlarmStatus3.Visible = True
            Alarm1.AlarmGrpBx3.Visible = True

            DataLogSetup.AlarmHighCkBx3.Visible = True
            DataLogSetup.AlarmLowCkBx3.Visible = True
            DataLogSetup.AlarmStatCkBx3.Visible = True
            DataLogSetup.AlarmGrpBx2.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed4 = False Then
            ControlMain.AlarmLbl4.Visible = False
            ControlMain.AlarmStatus4.Visible = False
            Alarm1.AlarmGrpBx4.Visible = False

            DataLogSetup.AlarmHighCkBx4.Visible = False
            DataLogSetup.AlarmLowCkBx4.Visible = False
            DataLogSetup.AlarmStatCkBx4.Visible = False
        Else
            Alarm1.AlarmGrpBx4.Visible = True

            ControlMain.AlarmLbl4.Visible = True
            If SetupInfoTemp.AlarmText4 IsNot Nothing Then
                ControlMain.AlarmLbl4.Text = SetupInfoTemp.AlarmName4
            End If
            ControlMain.AlarmStatus4.Visible = True

            DataLogSetup.AlarmHighCkBx4.Visible = True
            DataLogSetup.AlarmLowCkBx4.Visible = True
            DataLogSetup.AlarmStatCkBx4.Visible = True
            DataLogSetup.AlarmGrpBx2.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed5 = False Then
            ControlMain.AlarmLbl5.Visible = False
            ControlMain.AlarmStatus5.Visible = False
            Alarm2.GroupBox5.Visible = False

            DataLogSetup.AlarmHighCkBx5.Visible = False
            DataLogSetup.AlarmLowCkBx5.Visible = False
            DataLogSetup.AlarmStatCkBx5.Visible = False
        Else
            Alarm2.GroupBox5.Visible = True

            ControlMain.AlarmLbl5.Visible = True

            If SetupInfoTemp.AlarmText5 IsNot Nothing Then
                ControlMain.AlarmLbl5.Text = SetupInfoTemp.AlarmName5
            End If
            ControlMain.AlarmStatus5.Visible = True

            DataLogSetup.AlarmHighCkBx5.Visible = True
            DataLogSetup.AlarmLowCkBx5.Visible = True
            DataLogSetup.AlarmStatCkBx5.Visible = True
            DataLogSetup.AlarmGrpBx3.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed6 = False Then
            ControlMain.AlarmLbl6.Visible = False
            ControlMain.AlarmStatus6.Visible = False
            Alarm2.GroupBox6.Visible = False

            DataLogSetup.AlarmHighCkBx6.Visible = False
            DataLogSetup.AlarmLowCkBx6.Visible = False
            DataLogSetup.AlarmStatCkBx6.Visible = False
        Else
            Alarm2.GroupBox6.Visible = True

            ControlMain.AlarmLbl6.Visible = True

            If SetupInfoTemp.AlarmText6 IsNot Nothing Then
                ControlMain.AlarmLbl6.Text = SetupInfoTemp.AlarmName6
            End If
            ControlMain.AlarmStatus6.Visible = True

            DataLogSetup.AlarmHighCkBx6.Visible = True
            DataLogSetup.AlarmLowCkBx6.Visible = True
            DataLogSetup.AlarmStatCkBx6.Visible = True
            DataLogSetup.AlarmGrpBx3.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed7 = False Then
            ControlMain.AlarmLbl7.Visible = False
            ControlMain.AlarmStatus7.Visible = False
            Alarm2.GroupBox7.Visible = False

            DataLogSetup.AlarmHighCkBx7.Visible = False
            DataLogSetup.AlarmLowCkBx7.Visible = False
            DataLogSetup.AlarmStatCkBx7.Visible = False
        Else
            Alarm2.GroupBox7.Visible = True

            ControlMain.AlarmLbl7.Visible = True

            If SetupInfoTemp.AlarmText7 IsNot Nothing Then
                ControlMain.AlarmLbl7.Text = SetupInfoTemp.AlarmName7
            End If
            ControlMain.AlarmStatus7.Visible = True

            DataLogSetup.AlarmHighCkBx7.Visible = True
            DataLogSetup.AlarmLowCkBx7.Visible = True
            DataLogSetup.AlarmStatCkBx7.Visible = True
            DataLogSetup.AlarmGrpBx4.Visible = True
        End If
        If SetupInfoTemp.AlarmUsed8 = False Then
            ControlMain.AlarmLbl8.Visible = False
            ControlMain.AlarmStatus8.Visible = False
            Alarm2.GroupBox8.Visible = False

            DataLogSetup.AlarmHighCkBx8.Visible = False
            DataLogSetup.AlarmLowCkBx8.Visible = False
            DataLogSetup.AlarmStatCkBx8.Visible = False
        Else
            Alarm2.GroupBox8.Visible = True

            ControlMain.AlarmLbl8.Visible = True

            If SetupInfoTemp.AlarmText8 IsNot Nothing Then
                ControlMain.AlarmLbl8.Text = SetupInfoTemp.AlarmName8
            End If
            ControlMain.AlarmStatus8.Visible = True


            DataLogSetup.AlarmHighCkBx8.Visible = True
            DataLogSetup.AlarmLowCkBx8.Visible = True
            DataLogSetup.AlarmStatCkBx8.Visible = True
            DataLogSetup.AlarmGrpBx4.Visible = True
        End If

        ' The main alarm group is hidden only when all eight alarms are off.
        If SetupInfoTemp.AlarmUsed1 = False And SetupInfoTemp.AlarmUsed2 = False And
            SetupInfoTemp.AlarmUsed3 = False And SetupInfoTemp.AlarmUsed4 = False And
            SetupInfoTemp.AlarmUsed5 = False And SetupInfoTemp.AlarmUsed6 = False And
            SetupInfoTemp.AlarmUsed7 = False And SetupInfoTemp.AlarmUsed8 = False Then
            ' When no alarm is used, the group and both menu items are hidden in one step, and the
            ' per-range checks below are not reached.
            ControlMain.AlarmGrpBx.Visible = False
            ControlMain.Alarms14MenuItem.Visible = False
            ControlMain.Alarms58MenuItem.Visible = False
        Else
            ControlMain.AlarmGrpBx.Visible = True
            ' Each menu item is hidden when none of its four alarms is used and shown otherwise.
            If SetupInfoTemp.AlarmUsed1 = False And SetupInfoTemp.AlarmUsed2 = False And
            SetupInfoTemp.AlarmUsed3 = False And SetupInfoTemp.AlarmUsed4 = False Then
                ControlMain.Alarms14MenuItem.Visible = False
            Else
                ControlMain.Alarms14MenuItem.Visible = True

            End If
            If SetupInfoTemp.AlarmUsed5 = False And SetupInfoTemp.AlarmUsed6 = False And
                SetupInfoTemp.AlarmUsed7 = False And SetupInfoTemp.AlarmUsed8 = False Then
                ControlMain.Alarms58MenuItem.Visible = False
            Else
                ControlMain.Alarms58MenuItem.Visible = True

            End If

        End If

        ' PV1Title is overwritten with ZoneName1 again in layouts 0 and 3.
        ControlMain.PV1Title = SetupInfoTemp.PV1Name
        ControlMain.PV2Title = SetupInfoTemp.PV2Name
        ControlMain.PV3Title = SetupInfoTemp.PV3Name
        ' PVUnits1-3 take the profile units last read from CntrlUnitLbl1-3. Layouts 0 and 3 later
        ' set ProfileUnits1 from Unit1, which holds the same label text, so the two stay equal.
        ControlMain.PVUnits1 = SetupInfoTemp.ProfileUnits1
        ControlMain.PVUnits2 = SetupInfoTemp.ProfileUnits2
        ControlMain.PVUnits3 = SetupInfoTemp.ProfileUnits3
        ' All target/current SP checkboxes are hidden first. The PV-name checks below show the
        ' ones whose name is not empty.
        DataLogSetup.TargetSPCkBx.Visible = False
        DataLogSetup.TargetSPCkBx2.Visible = False
        DataLogSetup.TargetSPCkBx3.Visible = False
        DataLogSetup.TargetSPCkBx4.Visible = False
        DataLogSetup.CurrentSPCkBx.Visible = False
        DataLogSetup.CurrentSPCkBx2.Visible = False
        DataLogSetup.CurrentSPCkBx3.Visible = False
        DataLogSetup.CurrentSPCkBx4.Visible = False

        ' VB compares Nothing equal to "", so a Nothing PV name also hides both checkboxes.
        If SetupInfoTemp.PV1Name = "" Then
            DataLogSetup.TargetSPCkBx.Visible = False
            DataLogSetup.CurrentSPCkBx.Visible = False
        Else
            ' With PV1Name "Chamber" the checkbox reads "Chamber", a line break, then "Target SP".
            DataLogSetup.TargetSPCkBx.Text = SetupInfoTemp.PV1Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx.Text = SetupInfoTemp.PV1Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx.Visible = True
            DataLogSetup.CurrentSPCkBx.Visible = True
        End If
        ' This method never blanks PV2Name, so these two checkboxes follow whatever name
        ' SetupInfoTemp holds for PV2 in every layout.
        If SetupInfoTemp.PV2Name = "" Then
            DataLogSetup.TargetSPCkBx2.Visible = False
            DataLogSetup.CurrentSPCkBx2.Visible = False
        Else
            DataLogSetup.TargetSPCkBx2.Text = SetupInfoTemp.PV2Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx2.Text = SetupInfoTemp.PV2Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx2.Visible = True
            DataLogSetup.CurrentSPCkBx2.Visible = True
        End If
        ' In layouts 3 and 4, PV3Name keeps the value it came in with, so these checkboxes appear
        ' only if that incoming name is not empty.
        If SetupInfoTemp.PV3Name = "" Then
            DataLogSetup.TargetSPCkBx3.Visible = False
            DataLogSetup.CurrentSPCkBx3.Visible = False
        Else
            DataLogSetup.TargetSPCkBx3.Text = SetupInfoTemp.PV3Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx3.Text = SetupInfoTemp.PV3Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx3.Visible = True
            DataLogSetup.CurrentSPCkBx3.Visible = True
        End If

        ' This Select uses the same MCT4Config as the first one. A value outside 0-4 leaves the
        ' zone, setpoint and power controls hidden from the reset above.
        Select Case SetupInfoTemp.MCT4Config
            ' This is a single loop. Its setpoint label reads "Setpoint" rather than "Target SP",
            ' and the chart legend texts are not renamed in this layout.
            Case 0
                ' Loop1Temp on Control1 is set in every layout except 1, where the inner-loop
                ' monitor is used instead.
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                ' With ZoneName1 "Oven" the group box reads "Oven Control Loop".
                Control1.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                Control1.ControlGrpBx1.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False

                ' With ZoneName1 "Oven", the first label reads "Oven", a line break, then "Profile
                ' Target SP". The second reads the same with "Profile Current SP".
                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"
                ControlMain.PV1Title = SetupInfoTemp.ZoneName1
                ' These three lines write to the ControlForm parameter, while the rest of the
                ' method writes to the default Control1 instance. Both refer to the same form only
                ' when the caller passes that default instance.
                ControlForm.SingleSPCkBx1.Visible = False
                ControlForm.Monitor1.Visible = False
                ControlForm.MonitorLbl1.Visible = False

                ' ControlLoopName1 takes the bare zone name. The other captions built here add "
                ' Setpoint", " Current SP" or " Power" to it.
                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.CurSPValue1.Visible = True
                ControlMain.ZoneValue1.Visible = True

                ControlMain.SPLbl1.Visible = True
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Setpoint"
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"

                ControlMain.PIDHeatValue1.Visible = True

                ControlMain.SPValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True

                ' As in layout 3, the "Zone 1" and "PID 1" legends keep whatever text they held
                ' before, because this branch renames none of them.
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"

                ' CascadePriInput2 takes ZoneName2, which holds the CntrlTxBx2 text even in this
                ' single-loop layout.
                ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                ControlMain.CascadePriInput2 = SetupInfoTemp.ZoneName2

                ' If one line here throws, the remaining data-log changes in this block are
                ' skipped and no error is reported.
                Try
                    DataLogSetup.ControlGrpBx1.Visible = True
                    ' The outer checkbox is hidden and the inner one carries the loop name. This
                    ' branch does not change the inner checkbox's visibility.
                    DataLogSetup.ZoneOuterCkBx1.Visible = False
                    DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.ZoneName1
                    DataLogSetup.ControlGrpBx1.Text = "Control Loop 1"

                    DataLogSetup.InputChkBx1.Visible = False
                Catch ex As Exception
                End Try
                ' This is kept in its own Try so that the setting is cleared even when the
                ' DataLogSetup block above throws.
                Try
                    DataLogSettingsTemp.InputCkBx1 = False
                Catch ex As Exception
                End Try

                ' SetupGraph's loop-1 setpoint and power labels are made visible only in layouts 0
                ' and 3. Layouts 1, 2 and 4 change their text but leave their visibility as it
                ' was.
                SetupGraph.SPLabel1.Visible = True
                SetupGraph.PID1Heat.Visible = True
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"

                ProfileEditor.ControlGrpBx1.Visible = True
                ' With ZoneName1 "Oven" the title reads "Oven Control Loop 1".
                ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop 1"
                ' Unit1 and ProfileUnits1 were both read from CntrlUnitLbl1 after MCT4Set.Labels,
                ' so this assignment keeps the same text.
                ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1

            ' This is a cascade on loop 1. ZoneName1 is the outer loop and CASInnerName1, from
            ' CntrlTxBx2, is the inner one.
            Case 1
                ' Unit1 and LoopUnits1 both hold the CntrlUnitLbl1 text at this point, so this
                ' line leaves Unit1 as it was.
                SetupInfoTemp.Unit1 = SetupInfoTemp.LoopUnits1
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.ZoneValue1.Visible = True
                ControlMain.Zone1Lbl.Visible = True

                ' The inner loop's value is shown through Monitor1 and CascadeInner1. Zone2Lbl and
                ' ZoneValue2 stay hidden in this layout because nothing here shows them.
                Control1.MonitorLbl1.Visible = True
                Control1.Monitor1.Visible = True
                Control1.MonitorLbl1.Text = SetupInfoTemp.CASInnerName1
                ControlMain.SPValue1.Visible = True
                ControlMain.SPLbl1.Visible = True
                ControlMain.CurSPValue1.Visible = True
                ControlMain.CurSPLbl1.Visible = True
                ControlMain.PIDHeatValue1.Visible = True
                ControlMain.PIDHeatLbl1.Visible = True
                ' SingleSPCkBx1 is made visible only in this cascade layout. Layouts 0 and 3 hide
                ' it through ControlForm instead.
                Control1.SingleSPCkBx1.Visible = True
                ControlMain.CascadeInner1.Visible = True
                ControlMain.CascadeInnerValueLbl1.Visible = True

                ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                ControlMain.SPLbl1.Text = SetupInfoTemp.ZoneName1 & " Target SP"
                ControlMain.CurSPLbl1.Text = SetupInfoTemp.ZoneName1 & " Current SP"
                ControlMain.PIDHeatLbl1.Text = SetupInfoTemp.ZoneName1 & " Power"
                ControlMain.CascadeInner1.Text = SetupInfoTemp.ZoneName2
                ' Here the data-log group title is the outer loop name. Layouts 0 and 3 use the
                ' fixed title "Control Loop 1" instead.
                DataLogSetup.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                DataLogSetup.ControlGrpBx1.Visible = True
                ' ZoneOuterCkBx1 is shown in layouts 1, 2 and 4 and hidden in layouts 0 and 3.
                DataLogSetup.ZoneOuterCkBx1.Visible = True
                DataLogSetup.ZoneOuterCkBx1.Text = SetupInfoTemp.ZoneName1
                ' CascadePriInput1 takes the outer name and CascadeSecInput1 the inner one.
                ' CascadeSecInput1 is written twice in this branch, from ZoneName2 and then from
                ' CASInnerName1, and both hold the CntrlTxBx2 text.
                ControlMain.CascadePriInput1 = SetupInfoTemp.ZoneName1
                ControlMain.CascadeSecInput1 = SetupInfoTemp.ZoneName2
                SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Target SP"
                SetupGraph.PIDCurSP1.Text = SetupInfoTemp.ZoneName1 & " " & "Current SP"
                SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Power"
                SetupGraph.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                ' The profile SP labels carry the outer loop name, as in layouts 0 and 3.
                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"

                ' Only legend text changes in these lines. Whether each series is drawn was
                ' settled earlier by the zone-flag checks.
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
                ' Only this layout shows ZoneInnerCkBx1 and names it after the inner loop. Layouts
                ' 2 and 4 hide it, and layouts 0 and 3 change its text but not its visibility.
                DataLogSetup.ZoneInnerCkBx1.Visible = True
                DataLogSetup.ZoneInnerCkBx1.Text = SetupInfoTemp.CASInnerName1

                ControlMain.CascadeSecInput1 = SetupInfoTemp.CASInnerName1
                ' The "Zone 2" series legend carries the inner loop name in this layout.
                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.CASInnerName1
            ' These are two independent loops: ZoneName1 in slot 1 and ZoneName2 in slot 2.
            Case 2
                ' Layout 2 gives loops 1 and 2 the same set of controls, each under its own name.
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
                ' With independent loops there is no inner loop, so only the outer checkbox is
                ' shown, carrying the loop name.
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

                ' Nothing in this method hides HighTolCkBx2 or LowTolCkBx2. Once a two- or
                ' three-loop layout shows them, they stay visible after switching back to layout 0
                ' or 1.
                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                ' Loop2Temp takes ZoneName2 here and in layout 4, but ZoneName3 in layout 3, where
                ' the second slot carries the third zone.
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
                ' As for loop 1, the inner checkbox of the second data-log group is hidden,
                ' because an independent loop has no inner loop.
                DataLogSetup.ZoneInnerCkBx2.Visible = False
                DataLogSetup.ZoneOuterCkBx2.Text = SetupInfoTemp.ZoneName2

                ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                ControlMain.SPLbl2.Text = SetupInfoTemp.ZoneName2 & " Target SP"
                ControlMain.CurSPLbl2.Text = SetupInfoTemp.ZoneName2 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName2 & " Power"
                SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                SetupGraph.PIDCurSP2.Text = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Power"
                SetupGraph.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"

                ' In layout 2 the "Zone 2" series is the second loop. Layout 1 instead gives the
                ' same series the inner loop's name.
                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.ZoneName2

                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName2 & " " & "Current SP"

                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " " & "Target SP"

                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " " & "Power"

            ' Loop 1 is set up as in layout 0, and the second slot is a cascade named from
            ' ZoneName3.
            Case 3
                Control1.Loop1Temp.Text = SetupInfoTemp.ZoneName1
                Control1.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                Control1.ControlGrpBx1.Visible = True
                ControlMain.Zone1Lbl.Text = SetupInfoTemp.ZoneName1
                ControlMain.Zone1Lbl.Visible = True
                ControlMain.Zone3Lbl.Visible = False
                ControlMain.ZoneValue3.Visible = False

                ControlMain.TargetSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Target SP"
                ControlMain.CurrentSPLbl1.Text = SetupInfoTemp.ZoneName1 & vbCrLf & "Profile Current SP"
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
                ' CascadePriInput2 takes ZoneName2 here, as in layout 0, but it is reassigned to
                ' ZoneName3 twice further down, so ZoneName3 is its final value in this layout.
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
                ProfileEditor.ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop 1"
                ControlMain.ProfileUnits1 = SetupInfoTemp.Unit1


                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                ' SetupGraph.ProfileSPGrpBx2 is shown only in this layout, and no line in this
                ' method hides it.
                SetupGraph.ProfileSPGrpBx2.Visible = True
                ' In this layout the second display slot (Zone2, SP2, PID 2 series) carries
                ' ZoneName3. The inner loop goes to slot 4: the "Zone 4" series and CascadeInner2.
                ControlMain.Zone2Lbl.Text = SetupInfoTemp.ZoneName3

                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True

                Control1.Loop2Temp.Text = SetupInfoTemp.ZoneName3
                ControlMain.ZoneValue2.Visible = True
                ControlMain.Zone2Lbl.Visible = True
                ControlMain.ZoneValue3.Visible = False
                ControlMain.Zone3Lbl.Visible = False
                ' CASInnerName2 and ZoneName3 were both read from CntrlTxBx3, so the monitor label
                ' shows the same name as the Zone2 label.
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

                ' Only this layout assigns the second loop's ramp addresses. The other layouts
                ' leave RampActionAddr2, RampScaleAddr2 and RampRateAddr2 at whatever they already
                ' hold.
                ControlMain.RampActionAddr2 = 4254
                ControlMain.RampScaleAddr2 = 4256
                ControlMain.RampRateAddr2 = 4258

                ' In layout 3 the "Zone 3" series legend carries ZoneName3, and the three "PID 2"
                ' series legends carry it as well.
                ControlMain.Chart1.Series("Zone 3").LegendText = SetupInfoTemp.ZoneName3

                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName3 & " " & "Current SP"

                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " " & "Target SP"

                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " " & "Power"

                ' Only this layout shows the outer PID group and renames the inner tuning texts.
                ' Nothing here sets those texts back for other layouts.
                Tune.OuterPIDGrpBx2.Visible = True

                Tune.InnerPIDGrpBx2.Text = "Inner PID Loop"
                Tune.DeadBandBtn2.Text = "Inner Dead Band"
                Tune.CascadeRangeGrpBx2.Visible = True
                Tune.PIDGrpBx2.Visible = True

                DataLogSetup.ControlGrpBx2.Visible = True

                DataLogSetup.ZoneInnerCkBx2.Visible = True

                ' The inner checkbox of the second data-log group is named after the inner loop.
                ' Its outer checkbox was given ZoneName3 above.
                DataLogSetup.ZoneInnerCkBx2.Text = SetupInfoTemp.CASInnerName2

                ControlMain.CascadeSecInput2 = SetupInfoTemp.CASInnerName2
                ' Only the "Zone 4" series legend text is changed here. This method does not
                ' enable that series.
                ControlMain.Chart1.Series("Zone 4").LegendText = SetupInfoTemp.CASInnerName2
                ControlMain.CascadeInner2.Text = SetupInfoTemp.CASInnerName2

            ' These are three independent loops, each in its own slot 1-3.
            Case 4
                ' Only layout 4 assigns ZoneTempAddr1 in this method. The other layouts keep its
                ' current value.
                ControlMain.ZoneTempAddr1 = 2820
                ' Layout 4 fills all three slots in turn: slot 1 from ZoneName1, slot 2 from
                ' ZoneName2 and slot 3 from ZoneName3.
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

                ' This method touches only the loop-2 tolerance checkboxes. No tolerance checkbox
                ' for loops 1 or 3 is referenced here.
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
                ControlMain.PIDHeatLbl2.Text = SetupInfoTemp.ZoneName2 & " Power"

                SetupGraph.SPLabel2.Text = SetupInfoTemp.ZoneName2 & " " & "Target SP"
                SetupGraph.PIDCurSP2.Text = SetupInfoTemp.ZoneName2 & " " & "Current SP"
                SetupGraph.PID2Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Power"
                SetupGraph.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"

                ControlMain.Chart1.Series("Zone 2").LegendText = SetupInfoTemp.ZoneName2

                ControlMain.Chart1.Series("PID 2 Current SP").LegendText = SetupInfoTemp.ZoneName2 & " " & "Current SP"

                ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " " & "Target SP"

                ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " " & "Power"

                DataLogSetup.HighTolCkBx2.Visible = True
                DataLogSetup.LowTolCkBx2.Visible = True
                ' LoopUnits3 holds the same CntrlUnitLbl3 text as Unit3, so the assignment leaves
                ' Unit3 unchanged.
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

                ' This is the only Tune group shown in layout 4.
                Tune.PIDGrpBx3.Visible = True
                ' For data-log group 3, no outer checkbox is handled. Only ZoneInnerCkBx3 receives
                ' the loop name, and its visibility is left as it was.
                DataLogSetup.ControlGrpBx3.Text = SetupInfoTemp.ZoneName3

                DataLogSetup.ControlGrpBx3.Visible = True

                DataLogSetup.ZoneInnerCkBx3.Text = SetupInfoTemp.ZoneName3

                ' ControlLoopName3 is set only in this layout, so the other layouts keep whatever
                ' third-loop name ControlMain already held.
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
                ' This is the only layout that shows ProfileEditor.ControlGrpBx3.
                ProfileEditor.ControlGrpBx3.Visible = True

        End Select

        ' SPLabel1-3 take the SPLbl1-3 texts set by the layout Select above.
        ControlMain.SPLabel1.Text = ControlMain.SPLbl1.Text
        ControlMain.SPLabel2.Text = ControlMain.SPLbl2.Text
        ControlMain.SPLabel3.Text = ControlMain.SPLbl3.Text


        ' This second pass over the event outputs runs after the layout Select. The DataLogSetup
        ' checkbox texts written here, with line breaks flattened, replace the raw texts set in
        ' the first pass. ControlMain and ProfileEditor keep the unflattened text.
        ControlMain.EventText1.Text = SetupInfoTemp.EventText1
        ControlMain.EventText2.Text = SetupInfoTemp.EventText2
        ControlMain.EventText3.Text = SetupInfoTemp.EventText3
        ControlMain.EventText4.Text = SetupInfoTemp.EventText4
        ControlMain.EventText5.Text = SetupInfoTemp.EventText5
        ControlMain.EventText6.Text = SetupInfoTemp.EventText6
        ControlMain.EventText7.Text = SetupInfoTemp.EventText7
        ControlMain.EventText8.Text = SetupInfoTemp.EventText8

        ' The visibility rules here match the first pass output by output, so ControlMain and
        ' ProfileEditor end in the same state whichever pass ran last.
        If SetupInfoTemp.OutButton1 = "Not Used" Then
            ControlMain.EventText1.Visible = False
            ControlMain.EventBtn1.Visible = False
            ProfileEditor.EventCmboBx1.Visible = False
            ProfileEditor.EventOutLbl1.Visible = False

        Else
            ControlMain.EventText1.Visible = True
            ControlMain.EventBtn1.Visible = True

            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx1.Visible = True
            ' The Replace calls run in this order: line feed first, then carriage return. A CR LF
            ' pair therefore turns into two spaces. For example, "Door" & vbCrLf & "Lock" becomes
            ' "Door  Lock". EventText1 must not be Nothing here, because ToString on it throws and
            ' nothing around this line catches it.
            DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1.ToString().Replace(vbLf, " ").Replace(vbCr, " ").Replace(vbCrLf, " ")
            ProfileEditor.EventCmboBx1.Visible = True
            ProfileEditor.EventOutLbl1.Visible = True
            ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1

        End If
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
            ' EventText2 must be set whenever OutButton2 is anything other than "Not Used". An
            ' exception on this line ends the method before outputs 3-8 and the final EventGrpBx
            ' check run.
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

        ' This is the final word on ControlMain.EventGrpBx. Only the eight output settings count
        ' here; ProfileUsed plays no part, unlike the earlier check.
        If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And
            SetupInfoTemp.OutButton3 = "Not Used" And SetupInfoTemp.OutButton4 = "Not Used" And
            SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And
            SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventGrpBx.Visible = False
            Exit Sub
        Else
            ' For example, when every output is "Not Used" except OutButton5, the group ends
            ' visible whatever ProfileUsed holds.
            ControlMain.EventGrpBx.Visible = True

        End If

    End Sub


End Class
