' Builds the comma-separated header and data rows for a controller form's data log, plus the
' single-line header and row for the audit trail. HeaderRow runs first for a log. It picks the
' enabled columns from DataLogSettings, pads them to a minimum count and stores the text in
' ControlMain.HeaderRow. When a log file is set, it also creates matching string columns in
' SQLDataTable and StoreDataTable. DataRow then runs once per sample with the same settings: it
' appends one field per enabled column in the same order, pads to the stored header's width and
' saves the text in ControlMain.DataRow. When every value was present, it also adds a converted
' copy to SQLDataTable and rebinds the linked database grid. Fields are tied to header names only
' by position, so both methods must list columns in identical order; AuditHeaderRow and
' AuditDataRow flatten the audit grid the same way.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text


''' <summary>
''' Every member is Shared and the class keeps no per-call state; the two read-only fields below are
''' shared by all forms and calls.
''' </summary>
Public Class Build
    ''' <summary>
    ''' Maps a controller form's Name to the Database view that mirrors its SQL table. The ordinal
    ''' comparer makes the lookup exact and case-sensitive, so "controlmain1" finds nothing. A form
    ''' whose name is missing leaves the looked-up database Nothing, which DataRow tolerates and
    ''' HeaderRow does not.
    ''' </summary>
    Private Shared ReadOnly Databases As New Dictionary(Of String, Database)(StringComparer.Ordinal) From {
            {"ControlMain1", IDatabase1},
            {"ControlMain2", IDatabase2},
            {"ControlMain3", IDatabase3},
            {"ControlMain4", IDatabase4},
            {"ControlMain5", IDatabase5},
            {"ControlMain6", IDatabase6},
            {"ControlMain7", IDatabase7},
            {"ControlMain8", IDatabase8},
            {"ControlMain9", IDatabase9},
            {"ControlMain10", IDatabase10},
            {"ControlMain11", IDatabase11},
            {"ControlMain12", IDatabase12},
            {"ControlMain13", IDatabase13},
            {"ControlMain14", IDatabase14},
            {"ControlMain15", IDatabase15},
            {"ControlMain16", IDatabase16}
        }

    ''' <summary>
    ''' Deletes every character that is not a digit, a dot or a minus sign, so a label such as
    ''' "-12.5 %" becomes "-12.5" and "1,024.0" becomes "1024.0". Dropping commas also keeps each
    ''' value inside one CSV field. Built once and compiled because it runs for most fields of every
    ''' row.
    ''' </summary>
    Private Shared ReadOnly NumberRegex As New Regex("[^\d.-]", RegexOptions.Compiled)

    ''' <summary>
    ''' Appends one sample to the log and returns 0 when every enabled value was readable. Otherwise
    ''' it returns the code of the last enabled control whose text was Nothing. ControlMain.DataRow
    ''' is written even when the code is non-zero, but only a zero result adds the row to
    ''' SQLDataTable. An exception inside the Try is swallowed, and the code reached so far is
    ''' returned.
    ''' </summary>
    Public Shared Function DataRow(ControlMain As Main1, DataLogSettingsTemp As DataLogSettings,
                                   SetupInfoTemp As SetupInfo, Limit As Limit, Analog As Analog) As Integer
        ' Stays 0 unless a helper or the inline outer-value branch reports a missing value; each
        ' report overwrites the last, so the result names the last missing column checked.
        Dim flag = 0
        Dim database As Database = Nothing
        Const capacity = 1024
        ' 1024 characters is a starting size only; StringBuilder grows past it when many columns
        ' are enabled.
        Dim builder = New StringBuilder(capacity)
        ' Removing "/" from a pattern such as "MM/dd/yyyy" gives "MMddyyyy", so the date field has
        ' no separator characters. ProcessDataArray strips the format the same way to parse it
        ' back, so both must read the same DateFormat.
        Dim dateFmt = DataLogSettingsTemp.DateFormat.Replace("/", "")
        ' Field 0 is the date and field 1 the time in 24-hour form from VB's TimeOfDay. Every
        ' later append starts with its own comma, so the row never ends with a separator.
        builder.Clear().Append(Date.Now.ToString(dateFmt)).Append(",").Append(TimeOfDay.ToString("HH:mm:ss"))
        ' TryGetValue leaves database Nothing on an unknown name, and the null-conditional checks
        ' further down then skip the grid refresh instead of failing.
        Databases.TryGetValue(ControlMain.Name, database)

        Try
            ' Each enabled checkbox adds exactly one field in the same order HeaderRow adds its
            ' names. The integer passed along is the error code that becomes the return value when
            ' the control's text is Nothing; in that case nothing is appended for it.
            If DataLogSettingsTemp.ZoneSPCkBx1 Then AppendValue(builder, ControlMain.SPValue1?.Text, 2, flag)
            If DataLogSettingsTemp.CurSPCkBx1 Then AppendValue(builder, ControlMain.CurSPValue1?.Text, 3, flag)

            If DataLogSettingsTemp.ZoneInnerCkBx1 Then
                ' With cascade in use, the inner value comes from the cascade label rather than
                ' ZoneValue1, under one column either way. Only loops 1 and 2 make this choice.
                If SetupInfoTemp.CascadeUsed1 Then
                    AppendValue(builder, ControlMain.CascadeInnerValueLbl1?.Text, 4, flag)
                Else
                    AppendValue(builder, ControlMain.ZoneValue1?.Text, 5, flag)
                End If
            End If
            ' The outer value for loop 1 is handled inline rather than through AppendValue because
            ' its source label depends on the channel setup. The Nothing test here covers the
            ' ZoneValue1 label that both the X check and two of the three branches read.
            If DataLogSettingsTemp.ZoneOuterCkBx1 AndAlso ControlMain.ZoneValue1?.Text IsNot Nothing Then
                If Not ControlMain.ZoneValue1.Text.Contains("X") Then
                    ' The source of the outer process value depends on the channel setup.
                    ' ZoneLoopComboBox1 = 1 on a channel other than 0 or 20 reads ZoneValue3; every
                    ' other setup reads loop 1's ZoneValue1, as the panel shows it.
                    If SetupInfoTemp.F4ChannelNumber = 0 Then
                        builder.Append(",").Append(NumberRegex.Replace(ControlMain.ZoneValue1.Text, ""))
                    ElseIf SetupInfoTemp.ZoneLoopComboBox1 = 1 And SetupInfoTemp.F4ChannelNumber <> 20 Then
                        ' The X check above looked at ZoneValue1, so ZoneValue3's text reaches the
                        ' regex even if it contains X, and the regex removes that letter. A
                        ' missing ZoneValue3 label gives an empty field through If(..., "") rather
                        ' than setting the flag.
                        builder.Append(",").Append(NumberRegex.Replace(If(ControlMain.ZoneValue3?.Text, ""), ""))
                    Else
                        builder.Append(",").Append(NumberRegex.Replace(ControlMain.ZoneValue1.Text, ""))
                    End If
                Else
                    ' Any reading that contains an uppercase X is logged as the literal NA, which
                    ' keeps the field count and marks the value unusable.
                    builder.Append(",NA")
                End If
            ElseIf DataLogSettingsTemp.ZoneOuterCkBx1 Then
                ' ZoneValue1 itself is missing, so no field is appended and code 6 is reported,
                ' the same as a helper would for a Nothing value.
                flag = 6
            End If

            ' Heat and cool outputs go through the same regex, so a label such as "45.0%" is
            ' logged as "45.0".
            If DataLogSettingsTemp.ZoneHeatCkBx1 Then AppendValue(builder, ControlMain.PIDHeatValue1?.Text, 7, flag)
            If DataLogSettingsTemp.ZoneCoolCkBx1 Then AppendValue(builder, ControlMain.PIDCoolValue1?.Text, 8, flag)
            If DataLogSettingsTemp.ZoneSPCkBx2 Then AppendValue(builder, ControlMain.SPValue2?.Text, 9, flag)
            If DataLogSettingsTemp.CurSPCkBx2 Then AppendValue(builder, ControlMain.CurSPValue2?.Text, 10, flag)

            If DataLogSettingsTemp.ZoneInnerCkBx2 Then
                If SetupInfoTemp.CascadeUsed2 Then
                    AppendValue(builder, ControlMain.CascadeInnerValueLbl2?.Text, 11, flag)
                Else
                    AppendValue(builder, ControlMain.ZoneValue2?.Text, 12, flag)
                End If
            End If
            ' Loop 2's outer value always reads ZoneValue2; there is no channel-based choice of
            ' source as there is for loop 1.
            If DataLogSettingsTemp.ZoneOuterCkBx2 Then AppendValue(builder, ControlMain.ZoneValue2?.Text, 13, flag)
            If DataLogSettingsTemp.ZoneHeatCkBx2 Then AppendValue(builder, ControlMain.PIDHeatValue2?.Text, 14, flag)
            If DataLogSettingsTemp.ZoneCoolCkBx2 Then AppendValue(builder, ControlMain.PIDCoolValue2?.Text, 15, flag)
            If DataLogSettingsTemp.ZoneSPCkBx3 Then AppendValue(builder, ControlMain.SPValue3?.Text, 16, flag)
            If DataLogSettingsTemp.CurSPCkBx3 Then AppendValue(builder, ControlMain.CurSPValue3?.Text, 17, flag)
            ' Loops 3 and 4 have no cascade or outer columns; their inner checkbox reads the
            ' ZoneValue label directly.
            If DataLogSettingsTemp.ZoneInnerCkBx3 Then AppendValue(builder, ControlMain.ZoneValue3?.Text, 18, flag)
            If DataLogSettingsTemp.ZoneHeatCkBx3 Then AppendValue(builder, ControlMain.PIDHeatValue3?.Text, 19, flag)
            If DataLogSettingsTemp.ZoneCoolCkBx3 Then AppendValue(builder, ControlMain.PIDCoolValue3?.Text, 20, flag)
            If DataLogSettingsTemp.ZoneSPCkBx4 Then AppendValue(builder, ControlMain.SPValue4?.Text, 21, flag)
            If DataLogSettingsTemp.CurSPCkBx4 Then AppendValue(builder, ControlMain.CurSPValue4?.Text, 22, flag)
            If DataLogSettingsTemp.ZoneInnerCkBx4 Then AppendValue(builder, ControlMain.ZoneValue4?.Text, 23, flag)
            If DataLogSettingsTemp.ZoneHeatCkBx4 Then AppendValue(builder, ControlMain.PIDHeatValue4?.Text, 24, flag)
            If DataLogSettingsTemp.ZoneCoolCkBx4 Then AppendValue(builder, ControlMain.PIDCoolValue4?.Text, 25, flag)
            ' The input checkboxes read the same ZoneValue labels as the inner and outer columns,
            ' so one reading can appear in two fields when both are enabled.
            If DataLogSettingsTemp.InputCkBx1 Then AppendValue(builder, ControlMain.ZoneValue1?.Text, 26, flag)
            If DataLogSettingsTemp.InputCkBx2 Then AppendValue(builder, ControlMain.ZoneValue2?.Text, 27, flag)
            If DataLogSettingsTemp.InputCkBx3 Then AppendValue(builder, ControlMain.ZoneValue3?.Text, 28, flag)
            If DataLogSettingsTemp.InputCkBx4 Then AppendValue(builder, ControlMain.ZoneValue4?.Text, 29, flag)
            ' Profile set points also treat the text "----" as NA, through AppendTargetValue;
            ' otherwise they are cleaned by the same regex.
            If DataLogSettingsTemp.TargetSPCkBx Then AppendTargetValue(builder, ControlMain.TargetSetpoint1?.Text, 30, flag)
            If DataLogSettingsTemp.CurrentSPCkBx Then AppendTargetValue(builder, ControlMain.CurrentSetpoint1?.Text, 31, flag)
            If DataLogSettingsTemp.TargetSPCkBx2 Then AppendTargetValue(builder, ControlMain.TargetSetpoint2?.Text, 32, flag)
            If DataLogSettingsTemp.CurrentSPCkBx2 Then AppendTargetValue(builder, ControlMain.CurrentSetpoint2?.Text, 33, flag)
            ' Set points 3 and 4 are passed as form members rather than label Text, so the helper
            ' receives whatever string they hold and flags Nothing the same way.
            If DataLogSettingsTemp.TargetSPCkBx3 Then AppendTargetValue(builder, ControlMain.TargetSetpoint3, 34, flag)
            If DataLogSettingsTemp.CurrentSPCkBx3 Then AppendTargetValue(builder, ControlMain.CurrentSetpoint3, 35, flag)
            If DataLogSettingsTemp.TargetSPCkBx4 Then AppendTargetValue(builder, ControlMain.TargetSetpoint4, 36, flag)
            If DataLogSettingsTemp.CurrentSPCkBx4 Then AppendTargetValue(builder, ControlMain.CurrentSetpoint4, 37, flag)
            ' Alarm set points come from form members rather than label Text; each still goes
            ' through AppendValue, so Nothing sets codes 38 to 53 and any X gives NA.
            If DataLogSettingsTemp.AlarmHighCkBx1 Then AppendValue(builder, ControlMain.AlarmHigh1, 38, flag)
            If DataLogSettingsTemp.AlarmLowCkBx1 Then AppendValue(builder, ControlMain.AlarmLow1, 39, flag)
            If DataLogSettingsTemp.AlarmHighCkBx2 Then AppendValue(builder, ControlMain.AlarmHigh2, 40, flag)
            If DataLogSettingsTemp.AlarmLowCkBx2 Then AppendValue(builder, ControlMain.AlarmLow2, 41, flag)
            If DataLogSettingsTemp.AlarmHighCkBx3 Then AppendValue(builder, ControlMain.AlarmHigh3, 42, flag)
            If DataLogSettingsTemp.AlarmLowCkBx3 Then AppendValue(builder, ControlMain.AlarmLow3, 43, flag)
            If DataLogSettingsTemp.AlarmHighCkBx4 Then AppendValue(builder, ControlMain.AlarmHigh4, 44, flag)
            If DataLogSettingsTemp.AlarmLowCkBx4 Then AppendValue(builder, ControlMain.AlarmLow4, 45, flag)
            If DataLogSettingsTemp.AlarmHighCkBx5 Then AppendValue(builder, ControlMain.AlarmHigh5, 46, flag)
            If DataLogSettingsTemp.AlarmLowCkBx5 Then AppendValue(builder, ControlMain.AlarmLow5, 47, flag)
            If DataLogSettingsTemp.AlarmHighCkBx6 Then AppendValue(builder, ControlMain.AlarmHigh6, 48, flag)
            If DataLogSettingsTemp.AlarmLowCkBx6 Then AppendValue(builder, ControlMain.AlarmLow6, 49, flag)
            If DataLogSettingsTemp.AlarmHighCkBx7 Then AppendValue(builder, ControlMain.AlarmHigh7, 50, flag)
            If DataLogSettingsTemp.AlarmLowCkBx7 Then AppendValue(builder, ControlMain.AlarmLow7, 51, flag)
            If DataLogSettingsTemp.AlarmHighCkBx8 Then AppendValue(builder, ControlMain.AlarmHigh8, 52, flag)
            If DataLogSettingsTemp.AlarmLowCkBx8 Then AppendValue(builder, ControlMain.AlarmLow8, 53, flag)
            ' The limit process values come from labels and the limit set points from form
            ' members. All six use codes 54 to 59 in header order.
            If DataLogSettingsTemp.LimitPVCkBx1 Then AppendValue(builder, ControlMain.LimitValue1?.Text, 54, flag)
            If DataLogSettingsTemp.LimitHighCkBx1 Then AppendValue(builder, ControlMain.LimitHigh1, 55, flag)
            If DataLogSettingsTemp.LimitLowCkBx1 Then AppendValue(builder, ControlMain.LimitLow1, 56, flag)
            If DataLogSettingsTemp.LimitPVCkBx2 Then AppendValue(builder, ControlMain.LimitValue2?.Text, 57, flag)
            If DataLogSettingsTemp.LimitHighCkBx2 Then AppendValue(builder, ControlMain.LimitHigh2, 58, flag)
            If DataLogSettingsTemp.LimitLowCkBx2 Then AppendValue(builder, ControlMain.LimitLow2, 59, flag)
            ' Analog inputs keep their text except for the configured units string, which is
            ' removed by a plain Replace. Other characters such as spaces or signs stay, unlike
            ' the regex-cleaned fields.
            If DataLogSettingsTemp.AInCkBx11 Then AppendAnalogValue(builder, Analog.AinValueLbl11?.Text, SetupInfoTemp.Units11, 60, flag)
            If DataLogSettingsTemp.AInCkBx12 Then AppendAnalogValue(builder, Analog.AinValueLbl12?.Text, SetupInfoTemp.Units12, 61, flag)
            If DataLogSettingsTemp.AInCkBx13 Then AppendAnalogValue(builder, Analog.AinValueLbl13?.Text, SetupInfoTemp.Units13, 62, flag)
            If DataLogSettingsTemp.AInCkBx14 Then AppendAnalogValue(builder, Analog.AinValueLbl14?.Text, SetupInfoTemp.Units14, 63, flag)
            If DataLogSettingsTemp.AInCkBx21 Then AppendAnalogValue(builder, Analog.AinValueLbl21?.Text, SetupInfoTemp.Units21, 64, flag)
            If DataLogSettingsTemp.AInCkBx22 Then AppendAnalogValue(builder, Analog.AinValueLbl22?.Text, SetupInfoTemp.Units22, 65, flag)
            If DataLogSettingsTemp.AInCkBx23 Then AppendAnalogValue(builder, Analog.AinValueLbl23?.Text, SetupInfoTemp.Units23, 66, flag)
            If DataLogSettingsTemp.AInCkBx24 Then AppendAnalogValue(builder, Analog.AinValueLbl24?.Text, SetupInfoTemp.Units24, 67, flag)
            If DataLogSettingsTemp.AInCkBx31 Then AppendAnalogValue(builder, Analog.AinValueLbl31?.Text, SetupInfoTemp.Units31, 68, flag)
            If DataLogSettingsTemp.AInCkBx32 Then AppendAnalogValue(builder, Analog.AinValueLbl32?.Text, SetupInfoTemp.Units32, 69, flag)
            If DataLogSettingsTemp.AInCkBx33 Then AppendAnalogValue(builder, Analog.AinValueLbl33?.Text, SetupInfoTemp.Units33, 70, flag)
            If DataLogSettingsTemp.AInCkBx34 Then AppendAnalogValue(builder, Analog.AinValueLbl34?.Text, SetupInfoTemp.Units34, 71, flag)
            If DataLogSettingsTemp.AInCkBx41 Then AppendAnalogValue(builder, Analog.AinValueLbl41?.Text, SetupInfoTemp.Units41, 72, flag)
            If DataLogSettingsTemp.AInCkBx42 Then AppendAnalogValue(builder, Analog.AinValueLbl42?.Text, SetupInfoTemp.Units42, 73, flag)
            If DataLogSettingsTemp.AInCkBx43 Then AppendAnalogValue(builder, Analog.AinValueLbl43?.Text, SetupInfoTemp.Units43, 74, flag)
            If DataLogSettingsTemp.AInCkBx44 Then AppendAnalogValue(builder, Analog.AinValueLbl44?.Text, SetupInfoTemp.Units44, 75, flag)
            If DataLogSettingsTemp.AInCkBx51 Then AppendAnalogValue(builder, Analog.AinValueLbl51?.Text, SetupInfoTemp.Units51, 76, flag)
            If DataLogSettingsTemp.AInCkBx52 Then AppendAnalogValue(builder, Analog.AinValueLbl52?.Text, SetupInfoTemp.Units52, 77, flag)
            If DataLogSettingsTemp.AInCkBx53 Then AppendAnalogValue(builder, Analog.AinValueLbl53?.Text, SetupInfoTemp.Units53, 78, flag)
            If DataLogSettingsTemp.AInCkBx54 Then AppendAnalogValue(builder, Analog.AinValueLbl54?.Text, SetupInfoTemp.Units54, 79, flag)
            If DataLogSettingsTemp.AInCkBx61 Then AppendAnalogValue(builder, Analog.AinValueLbl61?.Text, SetupInfoTemp.Units61, 80, flag)
            If DataLogSettingsTemp.AInCkBx62 Then AppendAnalogValue(builder, Analog.AinValueLbl62?.Text, SetupInfoTemp.Units62, 81, flag)
            If DataLogSettingsTemp.AInCkBx63 Then AppendAnalogValue(builder, Analog.AinValueLbl63?.Text, SetupInfoTemp.Units63, 82, flag)
            If DataLogSettingsTemp.AInCkBx64 Then AppendAnalogValue(builder, Analog.AinValueLbl64?.Text, SetupInfoTemp.Units64, 83, flag)
            ' The second bank of monitor values reuses codes 60 to 83 and the same Units fields as
            ' the analog inputs above. A non-zero result in this range therefore does not say
            ' which of the two banks was missing.
            If DataLogSettingsTemp.D4T11 Then AppendAnalogValue(builder, MonitorValues.ValueLbl11?.Text, SetupInfoTemp.Units11, 60, flag)
            If DataLogSettingsTemp.D4T12 Then AppendAnalogValue(builder, MonitorValues.ValueLbl12?.Text, SetupInfoTemp.Units12, 61, flag)
            If DataLogSettingsTemp.D4T13 Then AppendAnalogValue(builder, MonitorValues.ValueLbl13?.Text, SetupInfoTemp.Units13, 62, flag)
            If DataLogSettingsTemp.D4T14 Then AppendAnalogValue(builder, MonitorValues.ValueLbl14?.Text, SetupInfoTemp.Units14, 63, flag)
            If DataLogSettingsTemp.D4T21 Then AppendAnalogValue(builder, MonitorValues.ValueLbl21?.Text, SetupInfoTemp.Units21, 64, flag)
            If DataLogSettingsTemp.D4T22 Then AppendAnalogValue(builder, MonitorValues.ValueLbl22?.Text, SetupInfoTemp.Units22, 65, flag)
            If DataLogSettingsTemp.D4T23 Then AppendAnalogValue(builder, MonitorValues.ValueLbl23?.Text, SetupInfoTemp.Units23, 66, flag)
            If DataLogSettingsTemp.D4T24 Then AppendAnalogValue(builder, MonitorValues.ValueLbl24?.Text, SetupInfoTemp.Units24, 67, flag)
            If DataLogSettingsTemp.D4T31 Then AppendAnalogValue(builder, MonitorValues.ValueLbl31?.Text, SetupInfoTemp.Units31, 68, flag)
            If DataLogSettingsTemp.D4T32 Then AppendAnalogValue(builder, MonitorValues.ValueLbl32?.Text, SetupInfoTemp.Units32, 69, flag)
            If DataLogSettingsTemp.D4T33 Then AppendAnalogValue(builder, MonitorValues.ValueLbl33?.Text, SetupInfoTemp.Units33, 70, flag)
            If DataLogSettingsTemp.D4T34 Then AppendAnalogValue(builder, MonitorValues.ValueLbl34?.Text, SetupInfoTemp.Units34, 71, flag)
            If DataLogSettingsTemp.D4T41 Then AppendAnalogValue(builder, MonitorValues.ValueLbl41?.Text, SetupInfoTemp.Units41, 72, flag)
            If DataLogSettingsTemp.D4T42 Then AppendAnalogValue(builder, MonitorValues.ValueLbl42?.Text, SetupInfoTemp.Units42, 73, flag)
            If DataLogSettingsTemp.D4T43 Then AppendAnalogValue(builder, MonitorValues.ValueLbl43?.Text, SetupInfoTemp.Units43, 74, flag)
            If DataLogSettingsTemp.D4T44 Then AppendAnalogValue(builder, MonitorValues.ValueLbl44?.Text, SetupInfoTemp.Units44, 75, flag)
            If DataLogSettingsTemp.D4T51 Then AppendAnalogValue(builder, MonitorValues.ValueLbl51?.Text, SetupInfoTemp.Units51, 76, flag)
            If DataLogSettingsTemp.D4T52 Then AppendAnalogValue(builder, MonitorValues.ValueLbl52?.Text, SetupInfoTemp.Units52, 77, flag)
            If DataLogSettingsTemp.D4T53 Then AppendAnalogValue(builder, MonitorValues.ValueLbl53?.Text, SetupInfoTemp.Units53, 78, flag)
            If DataLogSettingsTemp.D4T54 Then AppendAnalogValue(builder, MonitorValues.ValueLbl54?.Text, SetupInfoTemp.Units54, 79, flag)
            If DataLogSettingsTemp.D4T61 Then AppendAnalogValue(builder, MonitorValues.ValueLbl61?.Text, SetupInfoTemp.Units61, 80, flag)
            If DataLogSettingsTemp.D4T62 Then AppendAnalogValue(builder, MonitorValues.ValueLbl62?.Text, SetupInfoTemp.Units62, 81, flag)
            If DataLogSettingsTemp.D4T63 Then AppendAnalogValue(builder, MonitorValues.ValueLbl63?.Text, SetupInfoTemp.Units63, 82, flag)
            If DataLogSettingsTemp.D4T64 Then AppendAnalogValue(builder, MonitorValues.ValueLbl64?.Text, SetupInfoTemp.Units64, 83, flag)
            ' An event field is 100 when the button reads exactly "ON" and 0 otherwise. A missing
            ' button also gives 0, because Nothing compared with "ON" is False, and no error code
            ' is set.
            If DataLogSettingsTemp.EventOutCkBx1 Then builder.Append(",").Append(If(ControlMain.EventBtn1?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx2 Then builder.Append(",").Append(If(ControlMain.EventBtn2?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx3 Then builder.Append(",").Append(If(ControlMain.EventBtn3?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx4 Then builder.Append(",").Append(If(ControlMain.EventBtn4?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx5 Then builder.Append(",").Append(If(ControlMain.EventBtn5?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx6 Then builder.Append(",").Append(If(ControlMain.EventBtn6?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx7 Then builder.Append(",").Append(If(ControlMain.EventBtn7?.Text = "ON", "100", "0"))
            If DataLogSettingsTemp.EventOutCkBx8 Then builder.Append(",").Append(If(ControlMain.EventBtn8?.Text = "ON", "100", "0"))
            ' Status values are appended exactly as the labels show them, with no regex and no NA
            ' substitution; only a Nothing text is flagged.
            If DataLogSettingsTemp.AlarmStatCkBx1 Then AppendRawValue(builder, ControlMain.AlarmStatus1?.Text, 84, flag)
            If DataLogSettingsTemp.AlarmStatCkBx2 Then AppendRawValue(builder, ControlMain.AlarmStatus2?.Text, 85, flag)
            If DataLogSettingsTemp.AlarmStatCkBx3 Then AppendRawValue(builder, ControlMain.AlarmStatus3?.Text, 86, flag)
            If DataLogSettingsTemp.AlarmStatCkBx4 Then AppendRawValue(builder, ControlMain.AlarmStatus4.Text, 87, flag)
            If DataLogSettingsTemp.AlarmStatCkBx5 Then AppendRawValue(builder, ControlMain.AlarmStatus5?.Text, 88, flag)
            If DataLogSettingsTemp.AlarmStatCkBx6 Then AppendRawValue(builder, ControlMain.AlarmStatus6?.Text, 89, flag)
            If DataLogSettingsTemp.AlarmStatCkBx7 Then AppendRawValue(builder, ControlMain.AlarmStatus7?.Text, 90, flag)
            If DataLogSettingsTemp.AlarmStatCkBx8 Then AppendRawValue(builder, ControlMain.AlarmStatus8?.Text, 91, flag)
            ' Step number, step type and profile status are raw label text as well, with codes 92
            ' to 94.
            If DataLogSettingsTemp.StepNumCkBx Then AppendRawValue(builder, ControlMain.StepNumber?.Text, 92, flag)
            If DataLogSettingsTemp.StepTypeCkBx Then AppendRawValue(builder, ControlMain.StepTypeValue1?.Text, 93, flag)
            If DataLogSettingsTemp.ProfileStatusCkBx Then AppendRawValue(builder, ControlMain.ProfileStatusValue1?.Text, 94, flag)

            If DataLogSettingsTemp.LimitStatusCkBx1 Then AppendRawValue(builder, ControlMain.LimitStatus1?.Text, 95, flag)
            If DataLogSettingsTemp.LimitStatusCkBx2 Then AppendRawValue(builder, ControlMain.LimitStatus2?.Text, 96, flag)
            ' The current user name is appended as is and can never set the flag.
            If DataLogSettingsTemp.UserNameCkBx Then builder.Append(",").Append(MainStartup.CurrentUser)
            ' Commas in the profile name become "_" so the name stays in one field. When nothing
            ' is selected or profiles are not used, a single space is logged.
            If DataLogSettingsTemp.ActiveProfileCkBx Then builder.Append(",").Append(If(SetupInfoTemp.ProfileUsed AndAlso ControlMain.ProfileCmBx?.SelectedIndex <> -1, ControlMain.ProfileCmBx.SelectedItem.ToString.Replace(",", "_"), " "))
            ' Tolerance bands come from SetupInfo rather than the form, so they are logged whether
            ' or not a profile is running.
            If DataLogSettingsTemp.HighTolCkBx1 Then builder.Append(",").Append(SetupInfoTemp.BandHigh)
            If DataLogSettingsTemp.LowTolCkBx1 Then builder.Append(",").Append(SetupInfoTemp.BandLow)
            If DataLogSettingsTemp.HighTolCkBx2 Then builder.Append(",").Append(SetupInfoTemp.BandHigh2)
            If DataLogSettingsTemp.LowTolCkBx2 Then builder.Append(",").Append(SetupInfoTemp.BandLow2)

            ' Pad the row so it has as many fields as the header. For example, a 20-column header
            ' and a 15-field row give 20 - 15 - 1 = 4 commas, and the ",0" at 215 supplies the
            ' last field. Empty values at the end of the row are fields too and are counted.
            Dim headerColumns = ControlMain.HeaderRow.Split(","c)
            Dim dataRowter = builder.ToString()
            ' The row always holds at least the date and time at this point, so the empty-string
            ' branch is only a guard; Split counts fields, so "a,b,c" gives 3.
            Dim dataColumns = If(String.IsNullOrEmpty(dataRowter), 0, dataRowter.Split(","c).Length)
            Dim missingEventColumns = headerColumns.Length - dataColumns - 1
            If missingEventColumns > 0 Then
                builder.Append(New String(","c, missingEventColumns))
            End If

            ' The last field is the 0 under the header's final IsSummary column. For example, a
            ' 21-column header and a 5-field row get 15 padding commas, giving 20 fields, and ",0"
            ' makes 21. The padding fields fall under the Data Log Notes and Misc columns.
            builder.Append(",0")
            ' Written before the flag is checked, so the text row is available to callers even
            ' when a value was missing.
            ControlMain.DataRow = builder.ToString()

            ' A missing value keeps the row out of the SQL table and grid, though it stays in
            ' ControlMain.DataRow.
            If flag = 0 Then
                ' Converts the date to dash-separated form and strips AM/PM; a Nothing result
                ' means the date did not parse, and the row is then skipped.
                Dim dataArray = ProcessDataArray(ControlMain.DataRow, DataLogSettingsTemp)
                ' When HeaderRow created no columns (no log file, or a state that skipped the
                ' rebuild), Columns.Count is 0. Any row of two or more fields then fails this
                ' test, so nothing is stored.
                If dataArray IsNot Nothing AndAlso ControlMain.SQLDataTable.Columns.Count >= dataArray.Length - 1 Then
                    ControlMain.SQLDataTable.Rows.Add(dataArray)
                    ' BeginInvoke requires a created window handle, hence the IsHandleCreated
                    ' test; a grid that was never shown is simply not refreshed.
                    If database?.SQLDataDGV IsNot Nothing AndAlso database.SQLDataDGV.IsHandleCreated Then
                        ' The update is posted to the grid's own UI thread and not awaited, so
                        ' DataRow can run off that thread and returns before the grid repaints.
                        database.SQLDataDGV.BeginInvoke(Sub()
                                                            ' Clearing DataSource before setting it again forces
                                                            ' the grid to rebind, so new rows and any changed
                                                            ' columns are picked up.
                                                            database.SQLDataDGV.DataSource = Nothing
                                                            database.SQLDataDGV.DataSource = ControlMain.SQLDataTable
                                                            database.SQLDataDGV.Refresh()
                                                        End Sub)
                    End If
                End If
            End If

        Catch ex As Exception
        Finally
            ' Runs after every row, whether the Try finished or an exception was swallowed.
            ' Setting Regex.CacheSize to 0 empties the shared cache used by the static Regex
            ' methods, GC.Collect forces a full collection, and the previous cache size is then
            ' restored.
            Dim cache = Regex.CacheSize
            Regex.CacheSize = 0
            GC.Collect()
            Regex.CacheSize = cache
        End Try
        ' Returned after the Finally block, so the caller sees the error code even when the Catch
        ' ran.
        Return flag
    End Function

#Region "Data Row Helper Methods"
    ''' <summary>
    ''' Cleans a numeric label for the log: Nothing records the error code and adds nothing, any X
    ''' gives NA, and anything else goes through NumberRegex. Because a Nothing value adds no field,
    ''' later fields move one place left until the trailing padding restores the count.
    ''' </summary>
    Private Shared Sub AppendValue(sb As StringBuilder, value As String, errorCode As Integer, ByRef flag As Integer)
        If value Is Nothing Then
            flag = errorCode
        ElseIf Not value.Contains("X") Then
            ' For example "72.4 F" becomes "72.4" and "--" stays "--", since minus signs survive
            ' the regex.
            sb.Append(","c).Append(NumberRegex.Replace(value, ""))
        Else
            sb.Append(",NA")
        End If
    End Sub

    ''' <summary>
    ''' Same as AppendValue, except that the exact text "----" also becomes NA instead of passing
    ''' through the regex as "----".
    ''' </summary>
    Private Shared Sub AppendTargetValue(sb As StringBuilder, value As String, errorCode As Integer, ByRef flag As Integer)
        If value Is Nothing Then
            flag = errorCode
        ElseIf Not value.Contains("X") AndAlso value <> "----" Then
            sb.Append(","c).Append(NumberRegex.Replace(value, ""))
        Else
            sb.Append(",NA")
        End If
    End Sub
    ''' <summary>
    ''' Like AppendValue, but strips only the units string, so the rest of the text is logged
    ''' unchanged. With units "psi", "14.7psi" becomes "14.7"; with units that do not occur in the
    ''' text, the value is logged whole.
    ''' </summary>
    Private Shared Sub AppendAnalogValue(sb As StringBuilder, value As String, units As String, errorCode As Integer, ByRef flag As Integer)
        If value Is Nothing Then
            flag = errorCode
        ElseIf Not value.Contains("X") Then
            sb.Append(","c).Append(value.Replace(units, ""))
        Else
            sb.Append(",NA")
        End If
    End Sub

    ''' <summary>
    ''' Appends text unchanged and records the error code only for Nothing; there is no X check and
    ''' no cleanup, so status words are kept as displayed.
    ''' </summary>
    Private Shared Sub AppendRawValue(sb As StringBuilder, value As String, errorCode As Integer, ByRef flag As Integer)
        If value Is Nothing Then
            flag = errorCode
        Else
            sb.Append(","c).Append(value)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Turns a logged text row into the values stored in SQLDataTable. Only fields 0 and 1 change:
    ''' the date is rewritten with dashes and AM/PM markers are removed from the time. Any failure
    ''' returns Nothing, which DataRow treats as "do not store".
    ''' </summary>
    Private Shared Function ProcessDataArray(dataRow As String, settings As DataLogSettings) As String()
        Try

            ' Splitting on commas gives one element per field, so the array length matches the
            ' header width when the row was padded.
            Dim dataArray = dataRow.Split(","c)
            Dim dateFmt = settings.DateFormat.Replace("/", "")
            Dim sqlDateFmt = settings.DateFormat.Replace("/", "-")
            ' With DateFormat "MM/dd/yyyy", the date written as "MMddyyyy" digits is parsed back
            ' with that pattern under the invariant culture and rewritten as "MM-dd-yyyy". A row
            ' written under a different DateFormat fails ParseExact and falls into the Catch.
            dataArray(0) = (Date.ParseExact(dataArray(0), dateFmt, CultureInfo.InvariantCulture)).ToString(sqlDateFmt)
            ' The 24-hour time from DataRow has no marker, so this changes only time text that
            ' carries " AM" or " PM".
            dataArray(1) = dataArray(1).Replace(" AM", "").Replace(" PM", "")
            Return dataArray
        Catch
            ' Parse errors and short rows, where field 1 is missing, both end here.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the log header for one controller form and prepares its tables. It returns False
    ''' only when an exception is caught, after showing the partial header in a message box. Call it
    ''' before DataRow for a new log, since DataRow pads its rows to the header stored here and
    ''' stores them only when the SQL table has columns.
    ''' </summary>
    Public Shared Function HeaderRow(ControlMain As Main1, DataLogSettingsTemp As DataLogSettings, Alarm1 As Alarm1,
                                     Limit As Limit, SetupInfoTemp As SetupInfo, DataLogSetup As DataLogSetup) As Boolean
        Dim success As Boolean = False
        Dim database As Database = Nothing
        ' Every new header starts with the date and time columns (a second log in the same run
        ' starts anew), and the whole result is written back to ControlMain.HeaderRow.
        Dim builder = New StringBuilder("Date,Time", 1024)
        ' An unknown form name leaves database Nothing; the log-file branch below then throws and
        ' the Catch reports it.
        Databases.TryGetValue(ControlMain.Name, database)


        Try
            ' Reset removes rows and columns from both tables at once. This happens even when the
            ' state check below skips the rebuild, which leaves the tables without columns.
            ControlMain.StoreDataTable.Reset()
            ControlMain.SQLDataTable.Reset()
            Dim batchNumber = 0
            If ControlMain.BatchInfo.Rows.Count > 0 Then
                For batchRow = 0 To ControlMain.BatchInfo.Rows.Count - 1
                    Dim loopSetpointAssign = 0
                    ' Checks BatchInfo columns 2, 6, 10 and so on up to three before the end. With
                    ' 14 columns the cells read are 2, 6 and 10; a row with "True" in cells 2 and
                    ' 10 counts 2. The string comparison means only the exact text "True" counts.
                    For cell = 2 To ControlMain.BatchInfo.Columns.Count - 3 Step 4
                        If ControlMain.BatchInfo.Rows(batchRow).Item(cell).ToString = "True" Then
                            loopSetpointAssign += 1
                        End If
                    Next
                    ' batchNumber ends as the largest count over all batch rows, or 0 when
                    ' BatchInfo is empty; it sets the minimum header width below.
                    If loopSetpointAssign > batchNumber Then
                        batchNumber = loopSetpointAssign
                    End If
                Next
            End If

            Dim expectedColumns As Integer = 17 + (batchNumber * 2)
            ' The header is rebuilt only when the enable label reads exactly "OFF" or "Autostart".
            ' In any other state, HeaderRow keeps its previous text, the tables stay reset and
            ' success is still True.
            If ControlMain.EnableLbl.Text = "OFF" OrElse ControlMain.EnableLbl.Text = "Autostart" Then
                ' building the column headers
                Dim loopNames = GetLoopNames(SetupInfoTemp, ControlMain)
                ' Chr(176) is removed from each units string before it goes into the parentheses,
                ' and the same removal is repeated for every set-point and process-value header.
                If DataLogSettingsTemp.ZoneSPCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Set Point (").Append(SetupInfoTemp.LoopUnits1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurSPCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Current Set Point (").Append(SetupInfoTemp.LoopUnits1.Replace(Chr(176), "")).Append(")")
                ' The inner process value column is named from the form's cascade input name
                ' rather than the loop name, whether or not cascade is in use.
                If DataLogSettingsTemp.ZoneInnerCkBx1 Then builder.Append(",").Append(ControlMain.CascadeSecInput1).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneOuterCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneHeatCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Heat PWR %")
                If DataLogSettingsTemp.ZoneCoolCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Cool PWR %")
                If DataLogSettingsTemp.ZoneSPCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Set Point (").Append(SetupInfoTemp.LoopUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurSPCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Current Set Point (").Append(SetupInfoTemp.LoopUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneInnerCkBx2 Then builder.Append(",").Append(ControlMain.CascadeSecInput2).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneOuterCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneHeatCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Heat PWR %")
                If DataLogSettingsTemp.ZoneCoolCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Cool PWR %")
                If DataLogSettingsTemp.ZoneSPCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Set Point (").Append(SetupInfoTemp.Unit3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurSPCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Current Set Point (").Append(SetupInfoTemp.Unit3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneInnerCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneHeatCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Heat PWR %")
                If DataLogSettingsTemp.ZoneCoolCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Cool PWR %")
                If DataLogSettingsTemp.ZoneSPCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Set Point (").Append(SetupInfoTemp.Unit4.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurSPCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Current Set Point (").Append(SetupInfoTemp.Unit4.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneInnerCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Process Value (").Append(SetupInfoTemp.LoopUnits4.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.ZoneHeatCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Heat PWR %")
                If DataLogSettingsTemp.ZoneCoolCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Cool PWR %")
                ' The input columns repeat the process-value wording of the outer columns but take
                ' units from Unit1 to Unit4, so two columns can share a name when both are
                ' enabled.
                If DataLogSettingsTemp.InputCkBx1 Then builder.Append(",").Append(loopNames(0)).Append(" Process Value (").Append(SetupInfoTemp.Unit1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.InputCkBx2 Then builder.Append(",").Append(loopNames(1)).Append(" Process Value (").Append(SetupInfoTemp.Unit2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.InputCkBx3 Then builder.Append(",").Append(loopNames(2)).Append(" Process Value (").Append(SetupInfoTemp.Unit3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.InputCkBx4 Then builder.Append(",").Append(loopNames(3)).Append(" Process Value (").Append(SetupInfoTemp.Unit4.Replace(Chr(176), "")).Append(")")
                ' Profile columns are named from the form's PV titles and ProfileUnits,
                ' independent of the loop names.
                If DataLogSettingsTemp.TargetSPCkBx Then builder.Append(",").Append(ControlMain.PV1Title).Append(" Profile Target Set Point (").Append(SetupInfoTemp.ProfileUnits1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurrentSPCkBx Then builder.Append(",").Append(ControlMain.PV1Title).Append(" Profile Current Set Point (").Append(SetupInfoTemp.ProfileUnits1.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.TargetSPCkBx2 Then builder.Append(",").Append(ControlMain.PV2Title).Append(" Profile Target Set Point (").Append(SetupInfoTemp.ProfileUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurrentSPCkBx2 Then builder.Append(",").Append(ControlMain.PV2Title).Append(" Profile Current Set Point (").Append(SetupInfoTemp.ProfileUnits2.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.TargetSPCkBx3 Then builder.Append(",").Append(ControlMain.PV3Title).Append(" Profile Target Set Point (").Append(SetupInfoTemp.ProfileUnits3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurrentSPCkBx3 Then builder.Append(",").Append(ControlMain.PV3Title).Append(" Profile Current Set Point (").Append(SetupInfoTemp.ProfileUnits3.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.TargetSPCkBx4 Then builder.Append(",").Append(ControlMain.PV4Title).Append(" Profile Target Set Point (").Append(SetupInfoTemp.ProfileUnits4.Replace(Chr(176), "")).Append(")")
                If DataLogSettingsTemp.CurrentSPCkBx4 Then builder.Append(",").Append(ControlMain.PV4Title).Append(" Profile Current Set Point (").Append(SetupInfoTemp.ProfileUnits4.Replace(Chr(176), "")).Append(")")
                ' Line feeds and carriage returns in user-entered names become spaces, so each
                ' name stays on the single header line.
                If DataLogSettingsTemp.AlarmHighCkBx1 Then builder.Append(",").Append(SetupInfoTemp.AlarmText1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx1 Then builder.Append(",").Append(SetupInfoTemp.AlarmText1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx2 Then builder.Append(",").Append(SetupInfoTemp.AlarmText2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx2 Then builder.Append(",").Append(SetupInfoTemp.AlarmText2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx3 Then builder.Append(",").Append(SetupInfoTemp.AlarmText3.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx3 Then builder.Append(",").Append(SetupInfoTemp.AlarmText3.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx4 Then builder.Append(",").Append(SetupInfoTemp.AlarmText4.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx4 Then builder.Append(",").Append(SetupInfoTemp.AlarmText4.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx5 Then builder.Append(",").Append(SetupInfoTemp.AlarmText5.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx5 Then builder.Append(",").Append(SetupInfoTemp.AlarmText5.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx6 Then builder.Append(",").Append(SetupInfoTemp.AlarmText6.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx6 Then builder.Append(",").Append(SetupInfoTemp.AlarmText6.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx7 Then builder.Append(",").Append(SetupInfoTemp.AlarmText7.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx7 Then builder.Append(",").Append(SetupInfoTemp.AlarmText7.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                If DataLogSettingsTemp.AlarmHighCkBx8 Then builder.Append(",").Append(SetupInfoTemp.AlarmText8.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Alarm SP")
                If DataLogSettingsTemp.AlarmLowCkBx8 Then builder.Append(",").Append(SetupInfoTemp.AlarmText8.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Alarm SP")
                ' The limit temperature columns use the SetupInfo limit names, while limit 1's set
                ' points below take their name from the form's limit label.
                If DataLogSettingsTemp.LimitPVCkBx1 Then builder.Append(",").Append(SetupInfoTemp.LimitName1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Temperature")
                If DataLogSettingsTemp.LimitHighCkBx1 Then builder.Append(",").Append(ControlMain.LimitLabel1.Text.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Limit SP")
                If DataLogSettingsTemp.LimitLowCkBx1 Then builder.Append(",").Append(ControlMain.LimitLabel1.Text.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Limit SP")
                If DataLogSettingsTemp.LimitPVCkBx2 Then builder.Append(",").Append(SetupInfoTemp.LimitName2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Temperature")
                If DataLogSettingsTemp.LimitHighCkBx2 Then builder.Append(",").Append(SetupInfoTemp.LimitName2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" High Limit SP")
                If DataLogSettingsTemp.LimitLowCkBx2 Then builder.Append(",").Append(SetupInfoTemp.LimitName2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Low Limit SP")
                ' Analog input columns are named from the slot text boxes, in the same order
                ' DataRow reads the AinValueLbl labels.
                If DataLogSettingsTemp.AInCkBx11 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx11.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx12 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx12.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx13 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx13.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx14 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx14.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx21 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx21.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx22 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx22.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx23 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx23.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx24 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx24.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx31 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx31.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx32 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx32.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx33 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx33.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx34 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx34.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx41 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx41.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx42 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx42.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx43 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx43.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx44 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx44.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx51 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx51.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx52 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx52.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx53 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx53.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx54 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx54.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx61 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx61.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx62 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx62.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx63 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx63.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.AInCkBx64 Then builder.Append(",").Append(SetupInfoTemp.SlotTxBx64.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                ' The second analog bank is named from the monitor names in the menus, numbered 1
                ' to 24 in the order of the D4T checkboxes.
                If DataLogSettingsTemp.D4T11 Then builder.Append(",").Append(MainStartup.Menus.MonitorName1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T12 Then builder.Append(",").Append(MainStartup.Menus.MonitorName2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T13 Then builder.Append(",").Append(MainStartup.Menus.MonitorName3.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T14 Then builder.Append(",").Append(MainStartup.Menus.MonitorName4.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T21 Then builder.Append(",").Append(MainStartup.Menus.MonitorName5.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T22 Then builder.Append(",").Append(MainStartup.Menus.MonitorName6.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T23 Then builder.Append(",").Append(MainStartup.Menus.MonitorName7.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T24 Then builder.Append(",").Append(MainStartup.Menus.MonitorName8.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T31 Then builder.Append(",").Append(MainStartup.Menus.MonitorName9.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T32 Then builder.Append(",").Append(MainStartup.Menus.MonitorName10.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T33 Then builder.Append(",").Append(MainStartup.Menus.MonitorName11.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T34 Then builder.Append(",").Append(MainStartup.Menus.MonitorName12.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T41 Then builder.Append(",").Append(MainStartup.Menus.MonitorName13.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T42 Then builder.Append(",").Append(MainStartup.Menus.MonitorName14.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T43 Then builder.Append(",").Append(MainStartup.Menus.MonitorName15.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T44 Then builder.Append(",").Append(MainStartup.Menus.MonitorName16.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T51 Then builder.Append(",").Append(MainStartup.Menus.MonitorName17.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T52 Then builder.Append(",").Append(MainStartup.Menus.MonitorName18.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T53 Then builder.Append(",").Append(MainStartup.Menus.MonitorName19.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T54 Then builder.Append(",").Append(MainStartup.Menus.MonitorName20.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T61 Then builder.Append(",").Append(MainStartup.Menus.MonitorName21.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T62 Then builder.Append(",").Append(MainStartup.Menus.MonitorName22.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T63 Then builder.Append(",").Append(MainStartup.Menus.MonitorName23.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                If DataLogSettingsTemp.D4T64 Then builder.Append(",").Append(MainStartup.Menus.MonitorName24.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Analog Input")
                ' Event columns end with " (Raw)"; DataRow writes 100 or 0 under them.
                If DataLogSettingsTemp.EventOutCkBx1 Then builder.Append(",").Append(SetupInfoTemp.EventText1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx2 Then builder.Append(",").Append(SetupInfoTemp.EventText2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx3 Then builder.Append(",").Append(SetupInfoTemp.EventText3.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx4 Then builder.Append(",").Append(SetupInfoTemp.EventText4.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx5 Then builder.Append(",").Append(SetupInfoTemp.EventText5.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx6 Then builder.Append(",").Append(SetupInfoTemp.EventText6.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx7 Then builder.Append(",").Append(SetupInfoTemp.EventText7.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                If DataLogSettingsTemp.EventOutCkBx8 Then builder.Append(",").Append(SetupInfoTemp.EventText8.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" (Raw)")
                ' Status and text columns start with "* "; the asterisk is removed when SQL column
                ' names are derived below.
                If DataLogSettingsTemp.AlarmStatCkBx1 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx2 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx3 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText3.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx4 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText4.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx5 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText5.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx6 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText6.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx7 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText7.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.AlarmStatCkBx8 Then builder.Append(",* ").Append(SetupInfoTemp.AlarmText8.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.StepNumCkBx Then builder.Append(",* Step Number")
                If DataLogSettingsTemp.StepTypeCkBx Then builder.Append(",* Step Type")
                If DataLogSettingsTemp.ProfileStatusCkBx Then builder.Append(",* Profile Status")
                If DataLogSettingsTemp.LimitStatusCkBx1 Then builder.Append(",* ").Append(SetupInfoTemp.LimitName1.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.LimitStatusCkBx2 Then builder.Append(",* ").Append(SetupInfoTemp.LimitName2.Replace(vbLf, " ").Replace(vbCr, " ")).Append(" Status")
                If DataLogSettingsTemp.UserNameCkBx Then builder.Append(",* User Name")
                If DataLogSettingsTemp.ActiveProfileCkBx Then builder.Append(",* Active Profile")
                If DataLogSettingsTemp.HighTolCkBx1 Then builder.Append(",* High Tolerance 1")
                If DataLogSettingsTemp.LowTolCkBx1 Then builder.Append(",* Low Tolerance 1")
                If DataLogSettingsTemp.HighTolCkBx2 Then builder.Append(",* High Tolerance 2")
                If DataLogSettingsTemp.LowTolCkBx2 Then builder.Append(",* Low Tolerance 2")

                ' Always present, so every header has at least three columns before padding;
                ' DataRow leaves it empty through its padding commas.
                builder.Append(",* Data Log Notes")

                Dim header = builder.ToString()
                ' Columns are counted as commas plus one, so a header with two commas has three
                ' columns.
                Dim columnCount = header.Count(Function(c) c = ","c) + 1
                ' The minimum is 16 plus two per assigned batch loop. With batchNumber 2 the
                ' minimum is 20, so a 12-column header gains Misc1 to Misc8; IsSummary then makes
                ' 21.
                expectedColumns = 16 + (batchNumber * 2)
                If columnCount < expectedColumns Then
                    For i = 1 To (expectedColumns - columnCount)
                        builder.Append(",Misc").Append(i)
                    Next
                End If

                'end of column header building
                builder.Append(",IsSummary")
                ' This is the text DataRow splits to size each data row, so every change to the
                ' column list must be made in DataRow at the same position.
                ControlMain.HeaderRow = builder.ToString

                ' The buffers and tables are emptied before columns are added again, so no row
                ' from the previous log survives into the new one.
                ControlMain.DataBuffer.Clear()
                ControlMain.DataBuffer.Columns.Clear()
                ControlMain.SQLDataTable.Clear()
                ControlMain.SQLDataTable.Columns.Clear()
                ControlMain.StoreDataTable.Columns.Clear()

                ' Without a log file name, the tables keep no columns and the database label and
                ' grid are left as they were.
                If ControlMain.DataLogFile IsNot Nothing AndAlso ControlMain.DataLogFile <> "" Then

                    ' The table name is the file name without extension, with spaces and hyphens
                    ' turned into underscores. "Run 5-A.csv" becomes "Run_5_A", and "2nd test.csv"
                    ' becomes "2nd_test", then "_2nd_test" below.
                    Dim tableName = Path.GetFileNameWithoutExtension(ControlMain.DataLogFile).Replace(" ", "_").Replace("-", "_")
                    If IsNumeric(tableName(0)) Then
                        tableName = "_" & tableName ' prepend underscore if the first character is numeric
                    End If

                    ' A missing Database entry makes this line throw, which sends control to the
                    ' Catch with success still False.
                    database.FileLbl.Text = "dbo." & tableName

                    ' Rebinding to the freshly emptied table makes the grid drop the old columns
                    ' before new ones are added.
                    database.SQLDataDGV.DataSource = Nothing
                    database.SQLDataDGV.DataSource = ControlMain.SQLDataTable

                    ' RemoveEmptyEntries drops empty names, so the list can be shorter than the
                    ' header when a name was empty.
                    Dim headerDates = ControlMain.HeaderRow.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                    ' The header's own names, for the viewer's table; headerDates are cleaned up below.
                    Dim headerNames = CType(headerDates.Clone(), String())
                    Dim dateFmt = DataLogSettingsTemp.DateFormat.Replace("/", "")
                    For i As Integer = 0 To headerDates.Length - 1
                        ' A name that is a single space becomes "Data" plus its index, for example
                        ' "Data7", so it still yields a usable column name.
                        If headerDates(i) = " " Then
                            headerDates(i) = "Data" & i
                        End If
                        ' Makes a column name from the header text. For example, "Zone1 Heat PWR
                        ' %" becomes "Zone1_Heat_PWR_", then "Zone1_Heat_PWR" through the "R_"
                        ' rule. "* Data Log Notes" becomes "_Data_Log_Notes", then
                        ' "Data_Log_Notes" through the "_D" rule. Both rules apply anywhere in a
                        ' name, not only at its ends.
                        headerDates(i) = headerDates(i).Replace("*", "").Replace("%", "").Replace(" ", "_").Replace("_D", "D").Replace("R_", "R").Replace("(", "").Replace(")", "")
                        ' Only the first two names, the date and time columns, get "MDY" replaced
                        ' by the stripped date format.
                        If i < 2 Then
                            headerDates(i) = headerDates(i).Replace("MDY", dateFmt)
                        End If
                        ' After the Clear above the table has no rows, so each name is added to
                        ' both tables (StoreDataTable, the viewer's grid, under the header's own
                        ' name, as a loaded file shows it). Two headers that clean up to the same name make Columns.Add
                        ' throw, and the exception is reported by the Catch below with success
                        ' left False.
                        If ControlMain.SQLDataTable.Rows.Count = 0 Then
                            ControlMain.SQLDataTable.Columns.Add(headerDates(i), GetType(String))
                            ControlMain.StoreDataTable.Columns.Add(headerNames(i), GetType(String))
                        End If
                    Next
                End If
            End If
            ' Reached whenever nothing threw, including when the state check skipped the rebuild.
            success = True
        Catch ex As Exception
            ' The message shows the header built so far, which points to the column being added
            ' when the error occurred.
            MessageBox.Show("Error building Header row:" & builder.ToString() & " Exception:" & ex.Message)
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Returns four loop names indexed from 0, for use in header text; slots that are not filled
    ''' stay Nothing.
    ''' </summary>
    Private Shared Function GetLoopNames(setup As SetupInfo, control As Main1) As String()
        Dim arr(3) As String
        ' Channel 0 chooses names by the controller configuration code. Any code not listed below
        ' matches no Case and leaves all four names Nothing.
        If setup.F4ChannelNumber = 0 Then
            Select Case setup.F4TConfig
                Case "1"
                    ' Each deeper loop is named only when every earlier Loop flag is "YES". If
                    ' Loop1 is not "YES", all four names stay Nothing whatever the code.
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                    End If
                Case "2"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName2
                        End If
                    End If
                Case "3"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName2
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName3
                            End If
                        End If
                    End If
                Case "4"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName2
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName3
                                If setup.Loop4 = "YES" Then
                                    arr(3) = setup.ZoneName4
                                End If
                            End If
                        End If
                    End If
                ' Codes 6 to C skip ZoneName2 and other names. For example, "9" gives ZoneName1,
                ' 3, 4 and 5, and "C" gives ZoneName1, 3, 5 and 6.
                Case "6"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                    End If
                Case "7"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            ' In codes 7 to C, Loop2's flag controls the second slot, but the name
                            ' comes from ZoneName3.
                            arr(1) = setup.ZoneName3
                        End If
                    End If
                Case "8"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName3
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName4
                            End If
                        End If
                    End If
                Case "9"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName3
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName4
                                If setup.Loop4 = "YES" Then
                                    arr(3) = setup.ZoneName5
                                End If
                            End If
                        End If
                    End If
                Case "A"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName3
                        End If
                    End If
                Case "B"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName3
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName5
                            End If
                        End If
                    End If
                Case "C"
                    If setup.Loop1 = "YES" Then
                        arr(0) = setup.ZoneName1
                        If setup.Loop2 = "YES" Then
                            arr(1) = setup.ZoneName3
                            If setup.Loop3 = "YES" Then
                                arr(2) = setup.ZoneName5
                                If setup.Loop4 = "YES" Then
                                    arr(3) = setup.ZoneName6
                                End If
                            End If
                        End If
                    End If
            End Select
        Else
            ' Other channels name only three loops, and slot 3 stays Nothing. DataRow makes the
            ' same ZoneLoopComboBox1 = 1 test, with channel 20 excluded there, when it picks the
            ' outer value source.
            If setup.ZoneLoopComboBox1 = 1 Then
                arr(0) = control.CascadePriInput1
                arr(1) = setup.ZoneName2
                arr(2) = setup.ZoneName3
            Else
                arr(0) = setup.ZoneName1
                arr(1) = setup.ZoneName2
                arr(2) = setup.ZoneName3
            End If
        End If

        ' The caller indexes 0 to 3, so the array always has four slots, even when every name is
        ' Nothing.
        Return arr
    End Function


    ''' <summary>
    ''' Rebuilds MainStartup.AuditHeaderRow from the audit grid's column header texts, joined by
    ''' commas in column index order with no trailing comma.
    ''' </summary>
    Public Shared Sub AuditHeaderRow()
        Dim builder = New StringBuilder(512)
        Dim columnCount = AuditTrail.AuditGridView.ColumnCount
        For col As Integer = 0 To columnCount - 1
            ' A column whose header value is Nothing would throw here, since ToString is called on
            ' it directly.
            builder.Append(AuditTrail.AuditGridView.Columns(col).HeaderCell.Value.ToString())

            If col < columnCount - 1 Then
                builder.Append(",")
            End If
        Next col
        ' The stored header is replaced on every call, so it reflects the grid's current columns.
        MainStartup.AuditHeaderRow = builder.ToString()
    End Sub


    ''' <summary>
    ''' Flattens only the audit grid's last row into MainStartup.AuditDataRow, with the same column
    ''' order and comma rule as AuditHeaderRow, so the fields line up with that header.
    ''' </summary>
    Public Shared Sub AuditDataRow()
        Dim builder = New StringBuilder(512)
        Dim rowCount = AuditTrail.AuditGridView.Rows.Count
        Dim columnCount = AuditTrail.AuditGridView.ColumnCount
        For col As Integer = 0 To columnCount - 1
            ' Rows.Count - 1 selects the last row, so the grid needs at least one row; with none,
            ' Rows(-1) throws. A Nothing cell gives an empty field, because ?. yields Nothing and
            ' Append of Nothing adds no text.
            Dim cellValue = AuditTrail.AuditGridView.Rows(rowCount - 1).Cells(col).Value?.ToString()
            builder.Append(cellValue)

            If col < columnCount - 1 Then
                builder.Append(",")
            End If
        Next col

        ' Cell text is not escaped, so a comma inside a value adds a field to the stored row.
        MainStartup.AuditDataRow = builder.ToString()
    End Sub
End Class
