Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>
''' Holds the routine that prepares the graph setup screen. The routine shown keeps no state of its
''' own and works through the shared MainStartup objects.
''' </summary>
Public Class StartD4T

    ''' <summary>
    ''' Fills the graph setup screen from the stored menu settings for all 24 channels, then puts
    ''' the X maximum and the left Y axis back on automatic scaling. It reads MainStartup.Menus and
    ''' MainStartup.Monitor1.Chart1 without any checks, so both must exist before this runs. For
    ''' every enabled channel the chart must hold a series named Monitor 1 through Monitor 24,
    ''' because looking up a name the chart does not have throws.
    ''' </summary>
    Public Shared Sub Graph(ByVal SetupMonitorGraph As SetupMonitorGraph)


        ' NaN as an axis Maximum makes the chart compute the end of the X range from the data, so
        ' the range follows new points. The X Minimum is not touched here and keeps whatever value
        ' it had.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Auto
        ' IntervalType Auto lets the chart choose the unit for label and grid spacing, such as
        ' seconds or minutes when the X values are date-times. The X axis is reset before any
        ' channel is handled. If a series lookup further down throws, the X range is already
        ' automatic, but the sample-rate list, the remaining channels and the left Y axis reset at
        ' the end are left untouched. ChartAreas(0) itself throws if the chart has no areas.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisX.Maximum = Double.NaN

        ' Each of the 24 blocks below follows one pattern. The D4TEnable flag decides whether the
        ' channel's row appears on the setup screen at all, and the AinPenCkBx flag decides
        ' whether its series is drawn. Control suffixes go in groups of four: channel N uses group
        ' (N-1)\4+1 and slot (N-1) Mod 4+1, so channel 1 maps to 11. Series names keep the plain
        ' channel number.
        If MainStartup.Menus.D4TEnable1 = True Then
            ' The pen flag is read only inside the enabled branch, so for a disabled channel its
            ' value has no effect on the chart or the screen during this call. Together the two
            ' flags give three outcomes: enabled with the series drawn, enabled with the series
            ' hidden, or the whole row hidden with the series left as it was.
            If MainStartup.Menus.AinPenCkBx11 = True Then

                ' Series.Item searches the collection by name on each call, so every branch does
                ' two lookups for the same series. Both strings must stay identical, or the legend
                ' flag and the Enabled flag would land on different series, or one lookup would
                ' throw. The chart is changed before the setup screen in each branch, so a failure
                ' on a form control leaves this channel's series already switched.
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 1").IsVisibleInLegend = True
                ' Legend visibility is switched together with Enabled, so a series that is drawn
                ' is also listed in the legend.
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 1").Enabled = True
                ' The caption is a literal word in each branch, so it always matches the branch
                ' taken here, whatever caption the checkbox carried before the call.
                SetupMonitorGraph.AinCkBx11.Text = "On"
                ' Setting Visible to True only marks the control to be shown. While the setup form
                ' or a container it sits in is hidden, reading Visible back still gives False
                ' until that parent is shown.
                SetupMonitorGraph.AinCkBx11.Visible = True
                SetupMonitorGraph.AInBtn11.Visible = True
                ' The name box is shown before it is filled. Assigning Text raises TextChanged
                ' when the new value differs from the old one, so a handler on the name box runs
                ' while the checkbox still holds the Checked value it had before this call.
                SetupMonitorGraph.AInTxBx11.Visible = True
                ' The name is filled in whether the channel is on or off, so an off channel still
                ' shows its stored name.
                SetupMonitorGraph.AInTxBx11.Text = MainStartup.Menus.MonitorName1


                ' Checked is set after Text and Visible. Assigning a value that differs from the
                ' current one raises CheckedChanged, so any handler sees the row already labelled
                ' and shown.
                SetupMonitorGraph.AinCkBx11.Checked = True

            Else

                ' An off channel keeps its checkbox, button and name box visible. Only the series
                ' and its legend entry are switched off.
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 1").IsVisibleInLegend = False
                ' Only the Enabled and legend flags change here and this routine does not clear
                ' the series' points, so switching the series back on later draws the points it
                ' already holds.
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 1").Enabled = False
                ' The checkbox text mirrors the Checked value set at the end of this branch.
                SetupMonitorGraph.AinCkBx11.Text = "Off"
                ' The off branch makes the same three controls visible as the on branch. The chart
                ' flags, the caption and the Checked value are the only things that differ between
                ' the two.
                SetupMonitorGraph.AinCkBx11.Visible = True
                SetupMonitorGraph.AInBtn11.Visible = True
                SetupMonitorGraph.AInTxBx11.Visible = True
                ' If the stored name is Nothing, the text box shows an empty string, because a
                ' Windows Forms text box turns a Nothing Text into an empty one.
                SetupMonitorGraph.AInTxBx11.Text = MainStartup.Menus.MonitorName1
                ' On a second call with unchanged settings, the checkbox already holds False, so
                ' no CheckedChanged handler runs for this channel.
                SetupMonitorGraph.AinCkBx11.Checked = False
            End If
        Else
            ' A disabled channel only has its row hidden. Its chart series keeps the Enabled and
            ' legend state it had before, and its checkbox keeps its previous Checked value. The
            ' axis combo box is hidden here, and no branch of this routine makes it visible again.
            SetupMonitorGraph.AinCkBx11.Visible = False
            ' The same control names are used here as in the shown branches, so a row left visible
            ' by an earlier call is hidden again once its channel has been disabled in the menu
            ' settings. Its name box keeps the text from that earlier call, since the text is only
            ' written when the channel is enabled.
            SetupMonitorGraph.AInBtn11.Visible = False
            SetupMonitorGraph.AInTxBx11.Visible = False
            SetupMonitorGraph.AxisCmBx11.Visible = False
        End If


        ' GraphSampleRate is passed straight to SelectedIndex, and the combo box throws if the
        ' value is below -1 or not less than its item count. When the setting is unset, the first
        ' entry is chosen, which requires the list to hold at least one item.
        If MainStartup.Menus.GraphSampleRate IsNot Nothing Then
            ' The sample-rate list is set between channel 1 and channel 2. A SelectedIndexChanged
            ' handler triggered here therefore sees channel 1 already prepared and channels 2 to
            ' 24 still in their earlier state. The stored value is converted to an Integer on
            ' assignment: a stored 2 selects the third entry, and a value that cannot be converted
            ' throws before any later channel is handled.
            SetupMonitorGraph.UnitsCmboBx.SelectedIndex = MainStartup.Menus.GraphSampleRate
        Else
            ' The fallback is not written back, so GraphSampleRate is still Nothing after this
            ' call and the first entry is chosen again on the next one.
            SetupMonitorGraph.UnitsCmboBx.SelectedIndex = 0
        End If

        ' Channel 2 is slot 2 of group 1, so its controls use suffix 12.
        If MainStartup.Menus.D4TEnable2 = True Then
            ' The menu settings mix two numbering schemes. The enable flag and the stored name
            ' follow the channel number (D4TEnable2, MonitorName2), while the pen flag follows the
            ' control suffix (AinPenCkBx12). Changing a channel's block means matching both
            ' numbers.
            If MainStartup.Menus.AinPenCkBx12 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 2").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 2").Enabled = True
                SetupMonitorGraph.AinCkBx12.Text = "On"
                SetupMonitorGraph.AinCkBx12.Visible = True
                ' AinBtn12 and AInBtn12 refer to the same control, because Visual Basic
                ' identifiers ignore case.
                SetupMonitorGraph.AinBtn12.Visible = True
                SetupMonitorGraph.AInTxBx12.Visible = True
                SetupMonitorGraph.AInTxBx12.Text = MainStartup.Menus.MonitorName2

                ' Channel 2 is the first block run after the sample-rate list, so a CheckedChanged
                ' handler raised here sees that list already set.
                SetupMonitorGraph.AinCkBx12.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 2").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 2").Enabled = False
                SetupMonitorGraph.AinCkBx12.Text = "Off"
                SetupMonitorGraph.AinCkBx12.Visible = True
                SetupMonitorGraph.AinBtn12.Visible = True
                SetupMonitorGraph.AInTxBx12.Visible = True
                SetupMonitorGraph.AInTxBx12.Text = MainStartup.Menus.MonitorName2
                SetupMonitorGraph.AinCkBx12.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx12.Visible = False
            SetupMonitorGraph.AinBtn12.Visible = False
            SetupMonitorGraph.AInTxBx12.Visible = False
            SetupMonitorGraph.AxisCmBx12.Visible = False
        End If

        ' Channel 3 is slot 3 of group 1, so its controls use suffix 13.
        If MainStartup.Menus.D4TEnable3 = True Then
            ' No block reads a value that another block writes. Each channel's outcome depends
            ' only on its own two flags, its stored name and its own series and controls.
            If MainStartup.Menus.AinPenCkBx13 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 3").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 3").Enabled = True
                SetupMonitorGraph.AinCkBx13.Text = "On"
                SetupMonitorGraph.AinCkBx13.Visible = True
                SetupMonitorGraph.AinBtn13.Visible = True
                SetupMonitorGraph.AInTxBx13.Visible = True
                SetupMonitorGraph.AInTxBx13.Text = MainStartup.Menus.MonitorName3

                SetupMonitorGraph.AinCkBx13.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 3").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 3").Enabled = False
                SetupMonitorGraph.AinCkBx13.Text = "Off"
                SetupMonitorGraph.AinCkBx13.Visible = True
                SetupMonitorGraph.AinBtn13.Visible = True
                SetupMonitorGraph.AInTxBx13.Visible = True
                SetupMonitorGraph.AInTxBx13.Text = MainStartup.Menus.MonitorName3
                SetupMonitorGraph.AinCkBx13.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx13.Visible = False
            SetupMonitorGraph.AinBtn13.Visible = False
            SetupMonitorGraph.AInTxBx13.Visible = False
            SetupMonitorGraph.AxisCmBx13.Visible = False
        End If

        ' Channel 4 is the last slot of group 1, so its controls use suffix 14.
        If MainStartup.Menus.D4TEnable4 = True Then
            ' For channel 4, (4-1)\4+1 = 1 and (4-1) Mod 4+1 = 4, the last slot before the group
            ' digit steps up.
            If MainStartup.Menus.AinPenCkBx14 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 4").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 4").Enabled = True
                SetupMonitorGraph.AinCkBx14.Text = "On"
                SetupMonitorGraph.AinCkBx14.Visible = True
                SetupMonitorGraph.AInBtn14.Visible = True
                SetupMonitorGraph.AInTxBx14.Visible = True
                SetupMonitorGraph.AInTxBx14.Text = MainStartup.Menus.MonitorName4

                SetupMonitorGraph.AinCkBx14.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 4").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 4").Enabled = False
                SetupMonitorGraph.AinCkBx14.Text = "Off"
                SetupMonitorGraph.AinCkBx14.Visible = True
                SetupMonitorGraph.AInBtn14.Visible = True
                SetupMonitorGraph.AInTxBx14.Visible = True
                SetupMonitorGraph.AInTxBx14.Text = MainStartup.Menus.MonitorName4

                SetupMonitorGraph.AinCkBx14.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx14.Visible = False
            SetupMonitorGraph.AInBtn14.Visible = False
            SetupMonitorGraph.AInTxBx14.Visible = False
            SetupMonitorGraph.AxisCmBx14.Visible = False
        End If

        ' Channel 5 starts the second group of four, so its controls use suffix 21 while its
        ' series is still named Monitor 5: (5-1)\4+1 = 2 and (5-1) Mod 4+1 = 1.
        If MainStartup.Menus.D4TEnable5 = True Then
            If MainStartup.Menus.AinPenCkBx21 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 5").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 5").Enabled = True
                SetupMonitorGraph.AinCkBx21.Text = "On"
                ' On this channel Checked is first set to True here, before the row is shown and
                ' named, unlike the other channels. If the checkbox was unchecked, CheckedChanged
                ' fires at this line. A handler then sees the caption already On, but the name box
                ' is not yet filled and the row may still be hidden.
                SetupMonitorGraph.AinCkBx21.Checked = True
                SetupMonitorGraph.AinCkBx21.Visible = True
                SetupMonitorGraph.AInBtn21.Visible = True
                SetupMonitorGraph.AInTxBx21.Visible = True
                SetupMonitorGraph.AInTxBx21.Text = MainStartup.Menus.MonitorName5

                ' The value is already True from the earlier assignment, so this line raises no
                ' CheckedChanged of its own.
                SetupMonitorGraph.AinCkBx21.Checked = True

            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 5").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 5").Enabled = False
                SetupMonitorGraph.AinCkBx21.Text = "Off"
                SetupMonitorGraph.AinCkBx21.Visible = True
                SetupMonitorGraph.AInBtn21.Visible = True
                SetupMonitorGraph.AInTxBx21.Visible = True
                SetupMonitorGraph.AInTxBx21.Text = MainStartup.Menus.MonitorName5
                SetupMonitorGraph.AinCkBx21.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx21.Visible = False
            SetupMonitorGraph.AInBtn21.Visible = False
            SetupMonitorGraph.AInTxBx21.Visible = False
            SetupMonitorGraph.AxisCmBx21.Visible = False
        End If

        ' Channel 6 maps to suffix 22.
        If MainStartup.Menus.D4TEnable6 = True Then
            ' For channel 6, (6-1)\4+1 = 2 and (6-1) Mod 4+1 = 2. That gives the pen flag
            ' AinPenCkBx22, while the series stays Monitor 6 and the name stays MonitorName6.
            If MainStartup.Menus.AinPenCkBx22 = True Then


                MainStartup.Monitor1.Chart1.Series.Item("Monitor 6").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 6").Enabled = True
                SetupMonitorGraph.AinCkBx22.Text = "On"
                SetupMonitorGraph.AinCkBx22.Visible = True
                SetupMonitorGraph.AInBtn22.Visible = True
                SetupMonitorGraph.AInTxBx22.Visible = True
                SetupMonitorGraph.AInTxBx22.Text = MainStartup.Menus.MonitorName6

                SetupMonitorGraph.AinCkBx22.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 6").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 6").Enabled = False
                SetupMonitorGraph.AinCkBx22.Text = "Off"

                SetupMonitorGraph.AinCkBx22.Visible = True
                SetupMonitorGraph.AInBtn22.Visible = True
                SetupMonitorGraph.AInTxBx22.Visible = True
                SetupMonitorGraph.AInTxBx22.Text = MainStartup.Menus.MonitorName6

                SetupMonitorGraph.AinCkBx22.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx22.Visible = False
            SetupMonitorGraph.AInBtn22.Visible = False
            SetupMonitorGraph.AInTxBx22.Visible = False
            SetupMonitorGraph.AxisCmBx22.Visible = False
        End If

        ' Channel 7 maps to suffix 23: (7-1)\4+1 = 2 and (7-1) Mod 4+1 = 3.
        If MainStartup.Menus.D4TEnable7 = True Then
            If MainStartup.Menus.AinPenCkBx23 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 7").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 7").Enabled = True
                SetupMonitorGraph.AinCkBx23.Text = "On"
                SetupMonitorGraph.AinCkBx23.Visible = True
                SetupMonitorGraph.AInBtn23.Visible = True
                SetupMonitorGraph.AInTxBx23.Visible = True
                SetupMonitorGraph.AInTxBx23.Text = MainStartup.Menus.MonitorName7

                SetupMonitorGraph.AinCkBx23.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 7").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 7").Enabled = False
                SetupMonitorGraph.AinCkBx23.Text = "Off"
                SetupMonitorGraph.AinCkBx23.Visible = True
                SetupMonitorGraph.AInBtn23.Visible = True
                SetupMonitorGraph.AInTxBx23.Visible = True
                SetupMonitorGraph.AInTxBx23.Text = MainStartup.Menus.MonitorName7
                SetupMonitorGraph.AinCkBx23.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx23.Visible = False
            SetupMonitorGraph.AInBtn23.Visible = False
            SetupMonitorGraph.AInTxBx23.Visible = False
            SetupMonitorGraph.AxisCmBx23.Visible = False
        End If

        ' Channel 8 closes group 2 with suffix 24.
        If MainStartup.Menus.D4TEnable8 = True Then
            ' For channel 8, (8-1)\4 = 1 and (8-1) Mod 4 = 3. Adding 1 to each gives group 2 and
            ' slot 4, the highest slot any channel reaches.
            If MainStartup.Menus.AinPenCkBx24 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 8").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 8").Enabled = True
                SetupMonitorGraph.AinCkBx24.Text = "On"
                SetupMonitorGraph.AinCkBx24.Visible = True
                SetupMonitorGraph.AInBtn24.Visible = True
                SetupMonitorGraph.AInTxBx24.Visible = True
                SetupMonitorGraph.AInTxBx24.Text = MainStartup.Menus.MonitorName8

                SetupMonitorGraph.AinCkBx24.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 8").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 8").Enabled = False
                SetupMonitorGraph.AinCkBx24.Text = "Off"
                SetupMonitorGraph.AinCkBx24.Visible = True
                SetupMonitorGraph.AInBtn24.Visible = True
                SetupMonitorGraph.AInTxBx24.Visible = True
                SetupMonitorGraph.AInTxBx24.Text = MainStartup.Menus.MonitorName8

                SetupMonitorGraph.AinCkBx24.Checked = False
            End If
        Else
            ' A channel disabled here keeps whatever Enabled state its series had before this
            ' call, so the chart can still draw a series whose row is hidden on the setup screen.
            SetupMonitorGraph.AinCkBx24.Visible = False
            SetupMonitorGraph.AInBtn24.Visible = False
            SetupMonitorGraph.AInTxBx24.Visible = False
            SetupMonitorGraph.AxisCmBx24.Visible = False
        End If


        ' Channel 9 starts group 3, so its controls use suffix 31.
        If MainStartup.Menus.D4TEnable9 = True Then
            ' Integer division drops the remainder: (9-1)\4 = 2 and (9-1) Mod 4 = 0, so channel 9
            ' is group 3, slot 1. No suffix in this routine ends in 0 or in a digit above 4.
            If MainStartup.Menus.AinPenCkBx31 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 9").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 9").Enabled = True
                SetupMonitorGraph.AinCkBx31.Text = "On"
                SetupMonitorGraph.AinCkBx31.Visible = True
                SetupMonitorGraph.AInBtn31.Visible = True
                SetupMonitorGraph.AInTxBx31.Visible = True
                SetupMonitorGraph.AInTxBx31.Text = MainStartup.Menus.MonitorName9

                SetupMonitorGraph.AinCkBx31.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 9").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 9").Enabled = False
                SetupMonitorGraph.AinCkBx31.Text = "Off"

                SetupMonitorGraph.AinCkBx31.Visible = True
                SetupMonitorGraph.AInBtn31.Visible = True
                SetupMonitorGraph.AInTxBx31.Visible = True
                SetupMonitorGraph.AInTxBx31.Text = MainStartup.Menus.MonitorName9
                SetupMonitorGraph.AinCkBx31.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx31.Visible = False
            SetupMonitorGraph.AInBtn31.Visible = False
            SetupMonitorGraph.AInTxBx31.Visible = False
            SetupMonitorGraph.AxisCmBx31.Visible = False
        End If

        ' Channel 10 maps to suffix 32: (10-1)\4+1 = 3 and (10-1) Mod 4+1 = 2.
        If MainStartup.Menus.D4TEnable10 = True Then
            If MainStartup.Menus.AinPenCkBx32 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 10").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 10").Enabled = True
                SetupMonitorGraph.AinCkBx32.Text = "On"
                SetupMonitorGraph.AinCkBx32.Visible = True
                SetupMonitorGraph.AInBtn32.Visible = True
                SetupMonitorGraph.AInTxBx32.Visible = True
                SetupMonitorGraph.AInTxBx32.Text = MainStartup.Menus.MonitorName10

                SetupMonitorGraph.AinCkBx32.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 10").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 10").Enabled = False
                SetupMonitorGraph.AinCkBx32.Text = "Off"
                SetupMonitorGraph.AinCkBx32.Visible = True
                SetupMonitorGraph.AInBtn32.Visible = True
                SetupMonitorGraph.AInTxBx32.Visible = True
                SetupMonitorGraph.AInTxBx32.Text = MainStartup.Menus.MonitorName10
                SetupMonitorGraph.AinCkBx32.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx32.Visible = False
            SetupMonitorGraph.AInBtn32.Visible = False
            SetupMonitorGraph.AInTxBx32.Visible = False
            SetupMonitorGraph.AxisCmBx32.Visible = False
        End If


        ' Channel 11 maps to suffix 33.
        If MainStartup.Menus.D4TEnable11 = True Then
            ' For channel 11, (11-1)\4+1 = 3 and (11-1) Mod 4+1 = 3.
            If MainStartup.Menus.AinPenCkBx33 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 11").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 11").Enabled = True
                SetupMonitorGraph.AinCkBx33.Text = "On"
                SetupMonitorGraph.AinCkBx33.Visible = True
                SetupMonitorGraph.AInBtn33.Visible = True
                SetupMonitorGraph.AInTxBx33.Visible = True
                SetupMonitorGraph.AInTxBx33.Text = MainStartup.Menus.MonitorName11
                SetupMonitorGraph.AinCkBx33.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 11").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 11").Enabled = False
                SetupMonitorGraph.AinCkBx33.Text = "Off"
                SetupMonitorGraph.AinCkBx33.Visible = True
                SetupMonitorGraph.AInBtn33.Visible = True
                SetupMonitorGraph.AInTxBx33.Visible = True
                SetupMonitorGraph.AInTxBx33.Text = MainStartup.Menus.MonitorName11
                SetupMonitorGraph.AinCkBx33.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx33.Visible = False
            SetupMonitorGraph.AInBtn33.Visible = False
            SetupMonitorGraph.AInTxBx33.Visible = False
            SetupMonitorGraph.AxisCmBx33.Visible = False
        End If


        ' Channel 12 closes group 3 with suffix 34.
        If MainStartup.Menus.D4TEnable12 = True Then
            ' For channel 12, (12-1)\4+1 = 3 and (12-1) Mod 4+1 = 4.
            If MainStartup.Menus.AinPenCkBx34 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 12").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 12").Enabled = True
                SetupMonitorGraph.AinCkBx34.Text = "On"
                SetupMonitorGraph.AinCkBx34.Visible = True
                SetupMonitorGraph.AInBtn34.Visible = True
                SetupMonitorGraph.AInTxBx34.Visible = True
                SetupMonitorGraph.AInTxBx34.Text = MainStartup.Menus.MonitorName12

                SetupMonitorGraph.AinCkBx34.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 12").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 12").Enabled = False
                SetupMonitorGraph.AinCkBx34.Text = "Off"
                SetupMonitorGraph.AinCkBx34.Visible = True
                SetupMonitorGraph.AInBtn34.Visible = True
                SetupMonitorGraph.AInTxBx34.Visible = True
                SetupMonitorGraph.AInTxBx34.Text = MainStartup.Menus.MonitorName12

                SetupMonitorGraph.AinCkBx34.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx34.Visible = False
            SetupMonitorGraph.AInBtn34.Visible = False
            SetupMonitorGraph.AInTxBx34.Visible = False
            SetupMonitorGraph.AxisCmBx34.Visible = False
        End If


        ' Channel 13 starts group 4, so its controls use suffix 41.
        If MainStartup.Menus.D4TEnable13 = True Then
            ' For channel 13, (13-1)\4+1 = 4 and (13-1) Mod 4+1 = 1, so the group digit reaches 4
            ' while the series number is already 13.
            If MainStartup.Menus.AinPenCkBx41 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 13").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 13").Enabled = True
                SetupMonitorGraph.AinCkBx41.Text = "On"
                SetupMonitorGraph.AinCkBx41.Visible = True
                SetupMonitorGraph.AInBtn41.Visible = True
                SetupMonitorGraph.AInTxBx41.Visible = True
                SetupMonitorGraph.AInTxBx41.Text = MainStartup.Menus.MonitorName13
                SetupMonitorGraph.AinCkBx41.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 13").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 13").Enabled = False
                SetupMonitorGraph.AinCkBx41.Text = "Off"
                SetupMonitorGraph.AinCkBx41.Visible = True
                SetupMonitorGraph.AInBtn41.Visible = True
                SetupMonitorGraph.AInTxBx41.Visible = True
                SetupMonitorGraph.AInTxBx41.Text = MainStartup.Menus.MonitorName13

                SetupMonitorGraph.AinCkBx41.Checked = False
            End If
        Else
            ' Hiding a row changes only Visible, not Enabled. The hidden controls keep their text
            ' and Checked values and can still be read or set from code.
            SetupMonitorGraph.AinCkBx41.Visible = False
            SetupMonitorGraph.AInBtn41.Visible = False
            SetupMonitorGraph.AInTxBx41.Visible = False
            SetupMonitorGraph.AxisCmBx41.Visible = False
        End If


        ' Channel 14 maps to suffix 42.
        If MainStartup.Menus.D4TEnable14 = True Then
            ' For channel 14, (14-1)\4+1 = 4 and (14-1) Mod 4+1 = 2.
            If MainStartup.Menus.AinPenCkBx42 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 14").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 14").Enabled = True
                SetupMonitorGraph.AinCkBx42.Text = "On"
                SetupMonitorGraph.AinCkBx42.Visible = True
                SetupMonitorGraph.AInBtn42.Visible = True
                SetupMonitorGraph.AInTxBx42.Visible = True
                SetupMonitorGraph.AInTxBx42.Text = MainStartup.Menus.MonitorName14
                SetupMonitorGraph.AinCkBx42.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 14").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 14").Enabled = False
                SetupMonitorGraph.AinCkBx42.Text = "Off"
                SetupMonitorGraph.AinCkBx42.Visible = True
                SetupMonitorGraph.AInBtn42.Visible = True
                SetupMonitorGraph.AInTxBx42.Visible = True
                SetupMonitorGraph.AInTxBx42.Text = MainStartup.Menus.MonitorName14
                SetupMonitorGraph.AinCkBx42.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx42.Visible = False
            SetupMonitorGraph.AInBtn42.Visible = False
            SetupMonitorGraph.AInTxBx42.Visible = False
            SetupMonitorGraph.AxisCmBx42.Visible = False
        End If


        ' Channel 15 maps to suffix 43.
        If MainStartup.Menus.D4TEnable15 = True Then
            ' For channel 15, (15-1)\4+1 = 4 and (15-1) Mod 4+1 = 3.
            If MainStartup.Menus.AinPenCkBx43 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 15").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 15").Enabled = True
                SetupMonitorGraph.AinCkBx43.Text = "On"
                SetupMonitorGraph.AinCkBx43.Visible = True
                SetupMonitorGraph.AInBtn43.Visible = True
                SetupMonitorGraph.AInTxBx43.Visible = True
                SetupMonitorGraph.AInTxBx43.Text = MainStartup.Menus.MonitorName15

                SetupMonitorGraph.AinCkBx43.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 15").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 15").Enabled = False

                SetupMonitorGraph.AinCkBx43.Text = "Off"
                SetupMonitorGraph.AinCkBx43.Visible = True
                SetupMonitorGraph.AInBtn43.Visible = True
                SetupMonitorGraph.AInTxBx43.Visible = True
                SetupMonitorGraph.AInTxBx43.Text = MainStartup.Menus.MonitorName15

                SetupMonitorGraph.AinCkBx43.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx43.Visible = False
            SetupMonitorGraph.AInBtn43.Visible = False
            SetupMonitorGraph.AInTxBx43.Visible = False
            SetupMonitorGraph.AxisCmBx43.Visible = False
        End If


        ' Channel 16 closes group 4 with suffix 44.
        If MainStartup.Menus.D4TEnable16 = True Then
            ' For channel 16, (16-1)\4+1 = 4 and (16-1) Mod 4+1 = 4.
            If MainStartup.Menus.AinPenCkBx44 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 16").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 16").Enabled = True
                SetupMonitorGraph.AinCkBx44.Text = "On"
                SetupMonitorGraph.AinCkBx44.Visible = True
                SetupMonitorGraph.AInBtn44.Visible = True
                SetupMonitorGraph.AInTxBx44.Visible = True
                SetupMonitorGraph.AInTxBx44.Text = MainStartup.Menus.MonitorName16

                SetupMonitorGraph.AinCkBx44.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 16").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 16").Enabled = False
                SetupMonitorGraph.AinCkBx44.Text = "Off"
                SetupMonitorGraph.AinCkBx44.Visible = True
                SetupMonitorGraph.AInBtn44.Visible = True
                SetupMonitorGraph.AInTxBx44.Visible = True
                SetupMonitorGraph.AInTxBx44.Text = MainStartup.Menus.MonitorName16

                SetupMonitorGraph.AinCkBx44.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx44.Visible = False
            SetupMonitorGraph.AInBtn44.Visible = False
            SetupMonitorGraph.AInTxBx44.Visible = False
            SetupMonitorGraph.AxisCmBx44.Visible = False
        End If

        ' Channel 17 starts group 5, so its controls use suffix 51: (17-1)\4+1 = 5 and (17-1) Mod
        ' 4+1 = 1.
        If MainStartup.Menus.D4TEnable17 = True Then
            If MainStartup.Menus.AinPenCkBx51 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 17").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 17").Enabled = True
                SetupMonitorGraph.AinCkBx51.Text = "On"
                SetupMonitorGraph.AinCkBx51.Visible = True
                SetupMonitorGraph.AInBtn51.Visible = True
                SetupMonitorGraph.AInTxBx51.Visible = True
                SetupMonitorGraph.AInTxBx51.Text = MainStartup.Menus.MonitorName17

                SetupMonitorGraph.AinCkBx51.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 17").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 17").Enabled = False
                SetupMonitorGraph.AinCkBx51.Text = "Off"
                SetupMonitorGraph.AinCkBx51.Visible = True
                SetupMonitorGraph.AInBtn51.Visible = True
                SetupMonitorGraph.AInTxBx51.Visible = True
                SetupMonitorGraph.AInTxBx51.Text = MainStartup.Menus.MonitorName17
                SetupMonitorGraph.AinCkBx51.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx51.Visible = False
            SetupMonitorGraph.AInBtn51.Visible = False
            SetupMonitorGraph.AInTxBx51.Visible = False
            SetupMonitorGraph.AxisCmBx51.Visible = False
        End If


        ' Channel 18 maps to suffix 52.
        If MainStartup.Menus.D4TEnable18 = True Then
            ' For channel 18, (18-1)\4+1 = 5 and (18-1) Mod 4+1 = 2.
            If MainStartup.Menus.AinPenCkBx52 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 18").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 18").Enabled = True
                SetupMonitorGraph.AinCkBx52.Text = "On"
                SetupMonitorGraph.AinCkBx52.Visible = True
                SetupMonitorGraph.AInBtn52.Visible = True
                SetupMonitorGraph.AInTxBx52.Visible = True
                SetupMonitorGraph.AInTxBx52.Text = MainStartup.Menus.MonitorName18

                SetupMonitorGraph.AinCkBx52.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 18").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 18").Enabled = False
                SetupMonitorGraph.AinCkBx52.Text = "Off"
                SetupMonitorGraph.AinCkBx52.Visible = True
                SetupMonitorGraph.AInBtn52.Visible = True
                SetupMonitorGraph.AInTxBx52.Visible = True
                SetupMonitorGraph.AInTxBx52.Text = MainStartup.Menus.MonitorName18
                SetupMonitorGraph.AinCkBx52.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx52.Visible = False
            SetupMonitorGraph.AInBtn52.Visible = False
            SetupMonitorGraph.AInTxBx52.Visible = False
            SetupMonitorGraph.AxisCmBx52.Visible = False
        End If


        ' Channel 19 maps to suffix 53.
        If MainStartup.Menus.D4TEnable19 = True Then
            ' For channel 19, (19-1)\4+1 = 5 and (19-1) Mod 4+1 = 3.
            If MainStartup.Menus.AinPenCkBx53 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 19").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 19").Enabled = True
                SetupMonitorGraph.AinCkBx53.Text = "On"
                SetupMonitorGraph.AinCkBx53.Visible = True
                SetupMonitorGraph.AInBtn53.Visible = True
                SetupMonitorGraph.AInTxBx53.Visible = True
                SetupMonitorGraph.AInTxBx53.Text = MainStartup.Menus.MonitorName19

                SetupMonitorGraph.AinCkBx53.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 19").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 19").Enabled = False
                SetupMonitorGraph.AinCkBx53.Text = "Off"
                SetupMonitorGraph.AinCkBx53.Visible = True
                SetupMonitorGraph.AInBtn53.Visible = True
                SetupMonitorGraph.AInTxBx53.Visible = True
                SetupMonitorGraph.AInTxBx53.Text = MainStartup.Menus.MonitorName19
                SetupMonitorGraph.AinCkBx53.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx53.Visible = False
            SetupMonitorGraph.AInBtn53.Visible = False
            SetupMonitorGraph.AInTxBx53.Visible = False
            SetupMonitorGraph.AxisCmBx53.Visible = False
        End If


        ' Channel 20 closes group 5 with suffix 54.
        If MainStartup.Menus.D4TEnable20 = True Then
            ' For channel 20, (20-1)\4+1 = 5 and (20-1) Mod 4+1 = 4.
            If MainStartup.Menus.AinPenCkBx54 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 20").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 20").Enabled = True
                SetupMonitorGraph.AinCkBx54.Text = "On"
                SetupMonitorGraph.AinCkBx54.Visible = True
                SetupMonitorGraph.AInBtn54.Visible = True
                SetupMonitorGraph.AInTxBx54.Visible = True
                SetupMonitorGraph.AInTxBx54.Text = MainStartup.Menus.MonitorName20

                SetupMonitorGraph.AinCkBx54.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 20").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 20").Enabled = False
                SetupMonitorGraph.AinCkBx54.Text = "Off"
                SetupMonitorGraph.AinCkBx54.Visible = True
                SetupMonitorGraph.AInBtn54.Visible = True
                SetupMonitorGraph.AInTxBx54.Visible = True
                SetupMonitorGraph.AInTxBx54.Text = MainStartup.Menus.MonitorName20
                SetupMonitorGraph.AinCkBx54.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx54.Visible = False
            SetupMonitorGraph.AInBtn54.Visible = False
            SetupMonitorGraph.AInTxBx54.Visible = False
            SetupMonitorGraph.AxisCmBx54.Visible = False
        End If

        ' Channel 21 starts group 6, so its controls use suffix 61.
        If MainStartup.Menus.D4TEnable21 = True Then
            ' For channel 21, (21-1)\4+1 = 6 and (21-1) Mod 4+1 = 1.
            If MainStartup.Menus.AinPenCkBx61 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 21").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 21").Enabled = True
                SetupMonitorGraph.AinCkBx61.Text = "On"
                SetupMonitorGraph.AinCkBx61.Visible = True
                SetupMonitorGraph.AInBtn61.Visible = True
                SetupMonitorGraph.AInTxBx61.Visible = True
                SetupMonitorGraph.AInTxBx61.Text = MainStartup.Menus.MonitorName21

                SetupMonitorGraph.AinCkBx61.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 21").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 21").Enabled = False
                SetupMonitorGraph.AinCkBx61.Text = "Off"
                SetupMonitorGraph.AinCkBx61.Visible = True
                SetupMonitorGraph.AInBtn61.Visible = True
                SetupMonitorGraph.AInTxBx61.Visible = True
                SetupMonitorGraph.AInTxBx61.Text = MainStartup.Menus.MonitorName21
                SetupMonitorGraph.AinCkBx61.Checked = False
            End If

        Else
            SetupMonitorGraph.AinCkBx61.Visible = False
            SetupMonitorGraph.AInBtn61.Visible = False
            SetupMonitorGraph.AInTxBx61.Visible = False
            SetupMonitorGraph.AxisCmBx61.Visible = False
        End If

        ' Channel 22 maps to suffix 62.
        If MainStartup.Menus.D4TEnable22 = True Then
            ' For channel 22, (22-1)\4+1 = 6 and (22-1) Mod 4+1 = 2.
            If MainStartup.Menus.AinPenCkBx62 = True Then
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 22").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 22").Enabled = True
                SetupMonitorGraph.AinCkBx62.Text = "On"
                SetupMonitorGraph.AinCkBx62.Visible = True
                SetupMonitorGraph.AInBtn62.Visible = True
                SetupMonitorGraph.AInTxBx62.Visible = True
                SetupMonitorGraph.AInTxBx62.Text = MainStartup.Menus.MonitorName22

                SetupMonitorGraph.AinCkBx62.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 22").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 22").Enabled = False
                SetupMonitorGraph.AinCkBx62.Text = "Off"
                SetupMonitorGraph.AinCkBx62.Visible = True
                SetupMonitorGraph.AInBtn62.Visible = True
                SetupMonitorGraph.AInTxBx62.Visible = True
                SetupMonitorGraph.AInTxBx62.Text = MainStartup.Menus.MonitorName22

                SetupMonitorGraph.AinCkBx62.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx62.Visible = False
            SetupMonitorGraph.AInBtn62.Visible = False
            SetupMonitorGraph.AInTxBx62.Visible = False
            SetupMonitorGraph.AxisCmBx62.Visible = False
        End If


        ' Channel 23 maps to suffix 63.
        If MainStartup.Menus.D4TEnable23 = True Then
            ' For channel 23, (23-1)\4+1 = 6 and (23-1) Mod 4+1 = 3.
            If MainStartup.Menus.AinPenCkBx63 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 23").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 23").Enabled = True
                SetupMonitorGraph.AinCkBx63.Text = "On"
                SetupMonitorGraph.AinCkBx63.Visible = True
                SetupMonitorGraph.AInBtn63.Visible = True
                SetupMonitorGraph.AInTxBx63.Visible = True
                SetupMonitorGraph.AInTxBx63.Text = MainStartup.Menus.MonitorName23

                SetupMonitorGraph.AinCkBx63.Checked = True
            Else

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 23").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 23").Enabled = False
                SetupMonitorGraph.AinCkBx63.Text = "Off"
                SetupMonitorGraph.AinCkBx63.Visible = True
                SetupMonitorGraph.AInBtn63.Visible = True
                SetupMonitorGraph.AInTxBx63.Visible = True
                SetupMonitorGraph.AInTxBx63.Text = MainStartup.Menus.MonitorName23

                SetupMonitorGraph.AinCkBx63.Checked = False
            End If
        Else
            SetupMonitorGraph.AinCkBx63.Visible = False
            SetupMonitorGraph.AInBtn63.Visible = False
            SetupMonitorGraph.AInTxBx63.Visible = False
            SetupMonitorGraph.AxisCmBx63.Visible = False
        End If

        ' Channel 24 is the last one handled and maps to suffix 64: (24-1)\4+1 = 6 and (24-1) Mod
        ' 4+1 = 4.
        If MainStartup.Menus.D4TEnable24 = True Then
            If MainStartup.Menus.AinPenCkBx64 = True Then

                MainStartup.Monitor1.Chart1.Series.Item("Monitor 24").IsVisibleInLegend = True
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 24").Enabled = True
                SetupMonitorGraph.AinCkBx64.Text = "On"
                SetupMonitorGraph.AinCkBx64.Visible = True
                SetupMonitorGraph.AInBtn64.Visible = True
                SetupMonitorGraph.AInTxBx64.Visible = True
                SetupMonitorGraph.AInTxBx64.Text = MainStartup.Menus.MonitorName24

                SetupMonitorGraph.AinCkBx64.Checked = True
            Else
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 24").IsVisibleInLegend = False
                MainStartup.Monitor1.Chart1.Series.Item("Monitor 24").Enabled = False

                SetupMonitorGraph.AinCkBx64.Text = "Off"
                SetupMonitorGraph.AinCkBx64.Visible = True
                SetupMonitorGraph.AInBtn64.Visible = True
                SetupMonitorGraph.AInTxBx64.Visible = True
                SetupMonitorGraph.AInTxBx64.Text = MainStartup.Menus.MonitorName24

                SetupMonitorGraph.AinCkBx64.Checked = False
            End If
        Else
            ' This is the last channel block. Everything after it works on the chart's left axis
            ' and the monitor label, not on the setup screen.
            SetupMonitorGraph.AinCkBx64.Visible = False
            SetupMonitorGraph.AInBtn64.Visible = False
            SetupMonitorGraph.AInTxBx64.Visible = False
            SetupMonitorGraph.AxisCmBx64.Visible = False
        End If

        ' NaN for both Minimum and Maximum returns the left Y axis to an automatic range. Only
        ' AxisY of the first chart area is reset; AxisY2 and any other chart area keep their
        ' settings.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Minimum = Double.NaN
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.Maximum = Double.NaN
        ' The zoom state is dropped first so that a zoom made earlier does not keep hiding part of
        ' the new automatic range.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.ZoomReset()
        ' With IsStartedFromZero off, the automatic range is fitted to the data instead of being
        ' stretched to include zero. For readings between 400 and 420, the axis stays near that
        ' band rather than running from 0 to 420.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.IsStartedFromZero = False
        ' Both view ends are NaN, so no fixed view window is left on the left axis.
        MainStartup.Monitor1.Chart1.ChartAreas(0).AxisY.ScaleView.Zoom(Double.NaN, Double.NaN)
        ' The stored limits are written as the text NaN to match the values just put on the axis,
        ' so the menu state and the chart agree that the left axis is automatic.
        MainStartup.Menus.YaxisMaxL = "NaN"
        ' Only the left-axis limits are stored here. No right-axis or X-axis setting in the menu
        ' is changed by this routine.
        MainStartup.Menus.YaxisMinL = "NaN"

        ' The label reports the automatic state just set on the left axis.
        MainStartup.Monitor1.LAutoScaleLbl.Text = "Left Auto Scale On"
        ' The label sits on the monitor form rather than on the setup screen, so the automatic
        ' state is shown where the chart is. The colour is set together with the text so both
        ' describe the same state.
        MainStartup.Monitor1.LAutoScaleLbl.ForeColor = System.Drawing.Color.Green

    End Sub

End Class
