''' <summary>
''' Applies saved trend-pen settings from a SetupInfo object to two forms. On Main1's Chart1 it
''' turns named series and their legend entries on or off. On the SetupGraph form it sets the
''' matching check boxes, color buttons, labels and axis combo boxes. Zone pens come first, and
''' F4ChannelNumber picks one of three paths: a zone-button path for most values, a flag-only path
''' for 0, and an MCT4Config path for 20. The two limit pens follow, then the setpoint, current-SP,
''' heat/cool power, band and analog pens. Many blocks only switch a pen on, so the result of a
''' False flag depends on the state the controls had before the call.
''' </summary>
Public Class SetPen
    ''' <summary>
    ''' Sets pens and sets appropriate default values
    ''' </summary>
    Public Shared Sub Values(SetupInfoTemp As SetupInfo, ControlMain As Main1, ByVal SetupGraph As SetupGraph)
        '**************************************************************************************************
        '-------------------------------Set Analog Pens For Trends---------------------------------------
        '**************************************************************************************************

        'First set the F4 Units!

        If SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber <> 20 Then
            ' This path handles every F4ChannelNumber other than 0 and 20. Zones 1 to 3 are shown
            ' or hidden by their ZoneButton strings, and zones 4 to 6 are left alone. "NO" or
            ' Nothing hides a zone; any other text, even an empty string, counts as enabled. VB's
            ' = treats Nothing as an empty string, so the "NO" test does not throw on an unset
            ' value even though Or evaluates both sides.
            If SetupInfoTemp.ZoneButton1 = "NO" Or SetupInfoTemp.ZoneButton1 Is Nothing Then
                ' Series are found by name, so each string here must match a series already added
                ' to Chart1. IsVisibleInLegend and Enabled are set together so a disabled pen also
                ' leaves the legend.
                ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 1").Enabled = False
                ' Hiding a zone hides its row of SetupGraph controls. PenChkBx1.Checked and its
                ' Text keep whatever they held, so the invisible check box retains its last state.
                SetupGraph.InputLbl1.Visible = False
                SetupGraph.PenColorBtn1.Visible = False
                SetupGraph.PenChkBx1.Visible = False
                SetupGraph.AxisComboBox1.Visible = False
            Else
                ' Only a True flag changes anything here. A False PenCkBx1 leaves the series and
                ' the check box exactly as they were before the call; it does not switch the pen
                ' off.
                If SetupInfoTemp.PenCkBx1 = True Then
                    ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                    ControlMain.Chart1.Series("Zone 1").Enabled = True
                    SetupGraph.PenChkBx1.Text = "On"
                    SetupGraph.PenChkBx1.Checked = True
                End If
                ' The zone's label, color button, check box and axis combo box are made visible
                ' whether or not the pen is on, so an available zone stays reachable on SetupGraph
                ' while its pen is off.
                SetupGraph.InputLbl1.Visible = True
                SetupGraph.PenColorBtn1.Visible = True
                SetupGraph.PenChkBx1.Visible = True
                SetupGraph.AxisComboBox1.Visible = True
            End If


            ' Zone 2 follows the zone 1 rule. "NO" or Nothing hides its series and controls. Any
            ' other value shows the controls, and a True PenCkBx2 turns the pen on.
            If SetupInfoTemp.ZoneButton2 = "NO" Or SetupInfoTemp.ZoneButton2 Is Nothing Then
                ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 2").Enabled = False
                SetupGraph.InputLbl2.Visible = False
                SetupGraph.PenColorBtn2.Visible = False
                SetupGraph.PenChkBx2.Visible = False
                SetupGraph.AxisComboBox2.Visible = False
            Else
                If SetupInfoTemp.PenCkBx2 = True Then
                    ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                    ControlMain.Chart1.Series("Zone 2").Enabled = True
                    SetupGraph.PenChkBx2.Text = "On"
                    SetupGraph.PenChkBx2.Checked = True
                End If
                SetupGraph.InputLbl2.Visible = True
                SetupGraph.PenColorBtn2.Visible = True
                SetupGraph.PenChkBx2.Visible = True
                SetupGraph.AxisComboBox2.Visible = True

                SetupGraph.InputLbl2.Visible = True
                SetupGraph.PenColorBtn2.Visible = True
                SetupGraph.PenChkBx2.Visible = True
                SetupGraph.AxisComboBox2.Visible = True
            End If

            ' Zone 3 uses the same test. Example: ZoneButton3 = "YES" with PenCkBx3 False shows
            ' the zone 3 controls but leaves the "Zone 3" series in whatever state it had.
            If SetupInfoTemp.ZoneButton3 = "NO" Or SetupInfoTemp.ZoneButton3 Is Nothing Then
                ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 3").Enabled = False
                SetupGraph.InputLbl3.Visible = False
                SetupGraph.PenColorBtn3.Visible = False
                SetupGraph.PenChkBx3.Visible = False
                SetupGraph.AxisComboBox3.Visible = False
                SetupGraph.InputLbl3.Visible = False
                SetupGraph.PenColorBtn3.Visible = False
                SetupGraph.PenChkBx3.Visible = False
                SetupGraph.AxisComboBox3.Visible = False
            Else
                ' An enabled zone with a True pen flag turns the zone 3 series and checkbox on.
                If SetupInfoTemp.PenCkBx3 = True Then
                    ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = True
                    ControlMain.Chart1.Series("Zone 3").Enabled = True
                    SetupGraph.PenChkBx3.Text = "On"
                    SetupGraph.PenChkBx3.Checked = True
                End If
                SetupGraph.InputLbl3.Visible = True
                SetupGraph.PenColorBtn3.Visible = True
                SetupGraph.PenChkBx3.Visible = True
                SetupGraph.AxisComboBox3.Visible = True
            End If

        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ' When F4ChannelNumber is 0 the zone buttons are ignored, and all six zones follow
            ' their PenCkBx flags in both directions. True enables the series and sets the check
            ' box to "On"; False disables it and sets "Off". Control visibility is not touched on
            ' this path, so it stays as set before the call.
            If SetupInfoTemp.PenCkBx1 = True Then
                ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 1").Enabled = True
                SetupGraph.PenChkBx1.Text = "On"
                SetupGraph.PenChkBx1.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 1").Enabled = False
                SetupGraph.PenChkBx1.Text = "Off"
                SetupGraph.PenChkBx1.Checked = False
            End If

            If SetupInfoTemp.PenCkBx2 = True Then
                ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 2").Enabled = True
                SetupGraph.PenChkBx2.Text = "On"
                SetupGraph.PenChkBx2.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 2").Enabled = False
                SetupGraph.PenChkBx2.Text = "Off"
                SetupGraph.PenChkBx2.Checked = False
            End If

            If SetupInfoTemp.PenCkBx3 = True Then
                ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 3").Enabled = True
                SetupGraph.PenChkBx3.Text = "On"
                SetupGraph.PenChkBx3.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 3").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 3").Enabled = False
                SetupGraph.PenChkBx3.Text = "Off"
                SetupGraph.PenChkBx3.Checked = False
            End If

            ' Zones 4 to 6 are configured only on this F4ChannelNumber = 0 path. The other two
            ' paths never read PenCkBx4 to PenCkBx6 and leave those series and check boxes
            ' untouched.
            If SetupInfoTemp.PenCkBx4 = True Then
                ControlMain.Chart1.Series("Zone 4").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 4").Enabled = True
                SetupGraph.PenChkBx4.Text = "On"
                SetupGraph.PenChkBx4.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 4").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 4").Enabled = False
                SetupGraph.PenChkBx4.Text = "Off"
                SetupGraph.PenChkBx4.Checked = False
            End If

            If SetupInfoTemp.PenCkBx5 = True Then
                ControlMain.Chart1.Series("Zone 5").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 5").Enabled = True
                SetupGraph.PenChkBx5.Text = "On"
                SetupGraph.PenChkBx5.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 5").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 5").Enabled = False
                SetupGraph.PenChkBx5.Text = "Off"
                SetupGraph.PenChkBx5.Checked = False
            End If

            If SetupInfoTemp.PenCkBx6 = True Then
                ControlMain.Chart1.Series("Zone 6").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Zone 6").Enabled = True
                SetupGraph.PenChkBx6.Text = "On"
                SetupGraph.PenChkBx6.Checked = True
            Else
                ControlMain.Chart1.Series("Zone 6").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Zone 6").Enabled = False
                SetupGraph.PenChkBx6.Text = "Off"
                SetupGraph.PenChkBx6.Checked = False
            End If
        Else
            ' The remaining case is F4ChannelNumber = 20, where MCT4Config decides how many zones
            ' are offered. Values 0 and 3 expose zone 1 only, and values 1, 2 and 4 expose zones 1
            ' and 2. Any other value matches no Case and leaves every zone as it was.
            Select Case SetupInfoTemp.MCT4Config
                Case 0

                    ' As on the zone-button path, a True flag turns the pen on and a False one
                    ' changes nothing. The zone's label, color button, check box and axis combo
                    ' box are always made visible.
                    If SetupInfoTemp.PenCkBx1 = True Then
                        ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 1").Enabled = True
                        SetupGraph.PenChkBx1.Text = "On"
                        SetupGraph.PenChkBx1.Checked = True
                    End If
                    SetupGraph.InputLbl1.Visible = True
                    SetupGraph.PenColorBtn1.Visible = True
                    SetupGraph.PenChkBx1.Visible = True
                    SetupGraph.AxisComboBox1.Visible = True

                ' Example: MCT4Config = 1 with PenCkBx1 True and PenCkBx2 False enables "Zone 1"
                ' and shows both zones' controls. "Zone 2" keeps its prior chart state.
                Case 1
                    If SetupInfoTemp.PenCkBx1 = True Then
                        ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 1").Enabled = True
                        SetupGraph.PenChkBx1.Text = "On"
                        SetupGraph.PenChkBx1.Checked = True
                    End If
                    SetupGraph.InputLbl1.Visible = True
                    SetupGraph.PenColorBtn1.Visible = True
                    SetupGraph.PenChkBx1.Visible = True
                    SetupGraph.AxisComboBox1.Visible = True

                    If SetupInfoTemp.PenCkBx2 = True Then
                        ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 2").Enabled = True
                        SetupGraph.PenChkBx2.Text = "On"
                        SetupGraph.PenChkBx2.Checked = True
                    End If
                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True

                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True

                Case 2
                    If SetupInfoTemp.PenCkBx1 = True Then
                        ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 1").Enabled = True
                        SetupGraph.PenChkBx1.Text = "On"
                        SetupGraph.PenChkBx1.Checked = True
                    End If
                    SetupGraph.InputLbl1.Visible = True
                    SetupGraph.PenColorBtn1.Visible = True
                    SetupGraph.PenChkBx1.Visible = True
                    SetupGraph.AxisComboBox1.Visible = True

                    If SetupInfoTemp.PenCkBx2 = True Then
                        ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 2").Enabled = True
                        SetupGraph.PenChkBx2.Text = "On"
                        SetupGraph.PenChkBx2.Checked = True
                    End If
                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True

                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True

                Case 3
                    If SetupInfoTemp.PenCkBx1 = True Then
                        ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 1").Enabled = True
                        SetupGraph.PenChkBx1.Text = "On"
                        SetupGraph.PenChkBx1.Checked = True
                    End If
                    SetupGraph.InputLbl1.Visible = True
                    SetupGraph.PenColorBtn1.Visible = True
                    SetupGraph.PenChkBx1.Visible = True
                    SetupGraph.AxisComboBox1.Visible = True

                ' Case 4 exposes the same two zones as cases 1 and 2, with the same on-only
                ' handling of PenCkBx1 and PenCkBx2.
                Case 4
                    If SetupInfoTemp.PenCkBx1 = True Then
                        ControlMain.Chart1.Series("Zone 1").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 1").Enabled = True
                        SetupGraph.PenChkBx1.Text = "On"
                        SetupGraph.PenChkBx1.Checked = True
                    End If
                    SetupGraph.InputLbl1.Visible = True
                    SetupGraph.PenColorBtn1.Visible = True
                    SetupGraph.PenChkBx1.Visible = True
                    SetupGraph.AxisComboBox1.Visible = True

                    If SetupInfoTemp.PenCkBx2 = True Then
                        ControlMain.Chart1.Series("Zone 2").IsVisibleInLegend = True
                        ControlMain.Chart1.Series("Zone 2").Enabled = True
                        SetupGraph.PenChkBx2.Text = "On"
                        SetupGraph.PenChkBx2.Checked = True
                    End If
                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True

                    SetupGraph.InputLbl2.Visible = True
                    SetupGraph.PenColorBtn2.Visible = True
                    SetupGraph.PenChkBx2.Visible = True
                    SetupGraph.AxisComboBox2.Visible = True
            End Select
        End If

        ' Limit 1 is hidden only when LimitButton1 is "NO" or empty and MCTLimit is False. Because
        ' VB's = treats Nothing as "", an unset button counts as empty. Example: LimitButton1 =
        ' "NO" with MCTLimit True still takes the Else branch and shows the limit. This test does
        ' not depend on F4ChannelNumber.
        If (SetupInfoTemp.LimitButton1 = "NO" Or SetupInfoTemp.LimitButton1 = "") And SetupInfoTemp.MCTLimit = False Then
            ControlMain.Chart1.Series("Limit 1").IsVisibleInLegend = False
            ControlMain.Chart1.Series("Limit 1").Enabled = False
            ControlMain.Limit1Lbl.Visible = False
            ControlMain.LimitValue1.Visible = False
            SetupGraph.Limit1Lbl.Visible = False
            ' PenColorBtn18 and PenChkBx18 belong to the Limit 1 pen. Hiding the limit also
            ' unchecks the box, but its Text is not reset to "Off".
            SetupGraph.PenColorBtn18.Visible = False
            SetupGraph.PenChkBx18.Visible = False
            SetupGraph.PenChkBx18.Checked = False
        Else

            ' Once the limit is available, PenCkBx18 decides in both directions. True enables the
            ' series and shows "On"; False disables it and shows "Off".
            If SetupInfoTemp.PenCkBx18 = True Then
                ControlMain.Chart1.Series("Limit 1").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Limit 1").Enabled = True
                SetupGraph.PenChkBx18.Text = "On"
                SetupGraph.PenChkBx18.Checked = True
            Else
                ControlMain.Chart1.Series("Limit 1").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Limit 1").Enabled = False
                SetupGraph.PenChkBx18.Text = "Off"
                SetupGraph.PenChkBx18.Checked = False

            End If

            ' The Limit 1 label and value on Main1 are shown along with the SetupGraph controls
            ' even when the pen is off. The limit value can therefore be displayed without being
            ' plotted.
            ControlMain.Limit1Lbl.Visible = True
            ControlMain.LimitValue1.Visible = True
            SetupGraph.Limit1Lbl.Visible = True
            SetupGraph.PenColorBtn18.Visible = True
            SetupGraph.PenChkBx18.Visible = True
        End If


        ' Limit 2 does not look at MCTLimit. "NO", "" or Nothing hides its series, the Main1 label
        ' and value, and the SetupGraph controls, and unchecks PenChkBx19.
        If SetupInfoTemp.LimitButton2 = "NO" Or SetupInfoTemp.LimitButton2 = "" Then
            ControlMain.Chart1.Series("Limit 2").IsVisibleInLegend = False
            ControlMain.Chart1.Series("Limit 2").Enabled = False
            ControlMain.Limit2Lbl.Visible = False
            ControlMain.LimitValue2.Visible = False
            SetupGraph.Limit2Lbl.Visible = False
            SetupGraph.PenColorBtn19.Visible = False
            SetupGraph.PenChkBx19.Visible = False
            SetupGraph.PenChkBx19.Checked = False
        ElseIf SetupInfoTemp.F4ChannelNumber = 0 Then
            ' PenCkBx19 drives Limit 2 in both directions, the same way PenCkBx18 drives Limit 1.
            If SetupInfoTemp.PenCkBx19 = True Then
                ControlMain.Chart1.Series("Limit 2").IsVisibleInLegend = True
                ControlMain.Chart1.Series("Limit 2").Enabled = True
                SetupGraph.PenChkBx19.Text = "On"
                SetupGraph.PenChkBx19.Checked = True
            Else
                ControlMain.Chart1.Series("Limit 2").IsVisibleInLegend = False
                ControlMain.Chart1.Series("Limit 2").Enabled = False
                SetupGraph.PenChkBx19.Text = "Off"
                SetupGraph.PenChkBx19.Checked = False

            End If

            ControlMain.Limit2Lbl.Visible = True
            ControlMain.LimitValue2.Visible = True
            SetupGraph.Limit2Lbl.Visible = True
            SetupGraph.PenColorBtn19.Visible = True
            SetupGraph.PenChkBx19.Visible = True
        End If

        ' The pens from here on are applied regardless of the zone and limit configuration. Each
        ' block only switches its pen on, and a False flag leaves the series and check box
        ' unchanged. PenCkBx20 to PenCkBx23 map in order to the PID 1 to PID 4 setpoint series.
        If SetupInfoTemp.PenCkBx20 = True Then
            ControlMain.Chart1.Series("PID 1 Setpoint").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 1 Setpoint").Enabled = True
            SetupGraph.PenChkBx20.Text = "On"
            SetupGraph.PenChkBx20.Checked = True
        End If

        If SetupInfoTemp.PenCkBx21 = True Then
            ControlMain.Chart1.Series("PID 2 Setpoint").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 2 Setpoint").Enabled = True
            SetupGraph.PenChkBx21.Text = "On"
            SetupGraph.PenChkBx21.Checked = True
        End If

        If SetupInfoTemp.PenCkBx22 = True Then
            ControlMain.Chart1.Series("PID 3 Setpoint").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = True
            SetupGraph.PenChkBx22.Text = "On"
            SetupGraph.PenChkBx22.Checked = True
        End If

        If SetupInfoTemp.PenCkBx23 = True Then
            ControlMain.Chart1.Series("PID 4 Setpoint").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 4 Setpoint").Enabled = True
            SetupGraph.PenChkBx23.Text = "On"
            SetupGraph.PenChkBx23.Checked = True
        End If


        ' PIDCurSPCkBx1 to PIDCurSPCkBx4 drive the "PID n Current SP" series and the CurSPCkBx
        ' check boxes. These are separate from the CurrentSPCkBx boxes set further down.
        If SetupInfoTemp.PIDCurSPCkBx1 = True Then
            ControlMain.Chart1.Series("PID 1 Current SP").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 1 Current SP").Enabled = True
            SetupGraph.CurSPCkBx1.Text = "On"
            SetupGraph.CurSPCkBx1.Checked = True
        End If

        If SetupInfoTemp.PIDCurSPCkBx2 = True Then
            ControlMain.Chart1.Series("PID 2 Current SP").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 2 Current SP").Enabled = True
            SetupGraph.CurSPCkBx2.Text = "On"
            SetupGraph.CurSPCkBx2.Checked = True
        End If

        If SetupInfoTemp.PIDCurSPCkBx3 = True Then
            ControlMain.Chart1.Series("PID 3 Current SP").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 3 Current SP").Enabled = True
            SetupGraph.CurSPCkBx3.Text = "On"
            SetupGraph.CurSPCkBx3.Checked = True
        End If

        If SetupInfoTemp.PIDCurSPCkBx4 = True Then
            ControlMain.Chart1.Series("PID 4 Current SP").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 4 Current SP").Enabled = True
            SetupGraph.CurSPCkBx4.Text = "On"
            SetupGraph.CurSPCkBx4.Checked = True
        End If


        ' The heat and cool power pens alternate through the flag numbers. PenCkBx9 and 10 are PID
        ' 1 heat and cool, 11 and 12 are PID 2, 13 and 14 are PID 3, and 15 and 16 are PID 4.
        If SetupInfoTemp.PenCkBx9 = True Then
            ControlMain.Chart1.Series("PID 1 Heat PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 1 Heat PWR").Enabled = True
            SetupGraph.PenChkBx9.Text = "On"
            SetupGraph.PenChkBx9.Checked = True
        End If

        If SetupInfoTemp.PenCkBx10 = True Then
            ControlMain.Chart1.Series("PID 1 Cool PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 1 Cool PWR").Enabled = True
            SetupGraph.PenChkBx10.Text = "On"
            SetupGraph.PenChkBx10.Checked = True
        End If

        If SetupInfoTemp.PenCkBx11 = True Then
            ControlMain.Chart1.Series("PID 2 Heat PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 2 Heat PWR").Enabled = True
            SetupGraph.PenChkBx11.Text = "On"
            SetupGraph.PenChkBx11.Checked = True
        End If

        If SetupInfoTemp.PenCkBx12 = True Then
            ControlMain.Chart1.Series("PID 2 Cool PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 2 Cool PWR").Enabled = True
            SetupGraph.PenChkBx12.Text = "On"
            SetupGraph.PenChkBx12.Checked = True
        End If

        If SetupInfoTemp.PenCkBx13 = True Then
            ControlMain.Chart1.Series("PID 3 Heat PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = True
            SetupGraph.PenChkBx13.Text = "On"
            SetupGraph.PenChkBx13.Checked = True
        End If

        If SetupInfoTemp.PenCkBx14 = True Then
            ControlMain.Chart1.Series("PID 3 Cool PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 3 Cool PWR").Enabled = True
            SetupGraph.PenChkBx14.Text = "On"
            SetupGraph.PenChkBx14.Checked = True
        End If

        If SetupInfoTemp.PenCkBx15 = True Then
            ControlMain.Chart1.Series("PID 4 Heat PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 4 Heat PWR").Enabled = True
            SetupGraph.PenChkBx15.Text = "On"
            SetupGraph.PenChkBx15.Checked = True
        End If

        If SetupInfoTemp.PenCkBx16 = True Then
            ControlMain.Chart1.Series("PID 4 Cool PWR").IsVisibleInLegend = True
            ControlMain.Chart1.Series("PID 4 Cool PWR").Enabled = True
            SetupGraph.PenChkBx16.Text = "On"
            SetupGraph.PenChkBx16.Checked = True
        End If

        ' PenCkBx17 carries a pen number but is shown through CurrentSPCkBx1, not a PenChkBx
        ' control. PenCkBx24 further down likewise drives CurrentSPCkBx2 and the "Current Setpoint
        ' 2" series.
        If SetupInfoTemp.PenCkBx17 = True Then
            ControlMain.Chart1.Series("Current Setpoint").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Current Setpoint").Enabled = True
            SetupGraph.CurrentSPCkBx1.Text = "On"
            SetupGraph.CurrentSPCkBx1.Checked = True
        End If

        ' Each of the four band pens pairs a SetupInfo flag with the SetupGraph check box of
        ' matching name and the series of the same band.
        If SetupInfoTemp.BandHighCkBx = True Then
            ControlMain.Chart1.Series("High Band").IsVisibleInLegend = True
            ControlMain.Chart1.Series("High Band").Enabled = True
            SetupGraph.HighBandChkBx.Text = "On"
            SetupGraph.HighBandChkBx.Checked = True
        End If

        If SetupInfoTemp.BandLowCkBx = True Then
            ControlMain.Chart1.Series("Low Band").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Low Band").Enabled = True
            SetupGraph.LowBandChkBx.Text = "On"
            SetupGraph.LowBandChkBx.Checked = True
        End If

        If SetupInfoTemp.BandHighCkBx2 = True Then
            ControlMain.Chart1.Series("High Band 2").IsVisibleInLegend = True
            ControlMain.Chart1.Series("High Band 2").Enabled = True
            SetupGraph.HighBandChkBx2.Text = "On"
            SetupGraph.HighBandChkBx2.Checked = True
        End If

        If SetupInfoTemp.BandLowCkBx2 = True Then
            ControlMain.Chart1.Series("Low Band 2").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Low Band 2").Enabled = True
            SetupGraph.LowBandChkBx2.Text = "On"
            SetupGraph.LowBandChkBx2.Checked = True
        End If

        If SetupInfoTemp.PenCkBx24 = True Then
            ControlMain.Chart1.Series("Current Setpoint 2").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Current Setpoint 2").Enabled = True
            SetupGraph.CurrentSPCkBx2.Text = "On"
            SetupGraph.CurrentSPCkBx2.Checked = True
        End If

        ' An analog pen turns on only when both its pen flag and its slot flag are True. In that
        ' case its check box, button and text box are also made visible, unlike in the PID and
        ' band blocks above. If either flag is False, nothing for this slot changes.
        If SetupInfoTemp.AinPenCkBx11 = True And SetupInfoTemp.SlotCkBx11 = True Then
            ControlMain.Chart1.Series("Analog 11").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Analog 11").Enabled = True
            SetupGraph.AinCkBx11.Text = "On"
            SetupGraph.AinCkBx11.Checked = True
            SetupGraph.AinCkBx11.Visible = True
            SetupGraph.AInBtn11.Visible = True
            SetupGraph.AInTxBx11.Visible = True
            ' CStr turns the stored slot value into text for AInTxBx11, so the text box shows the
            ' saved value whenever the pen is enabled.
            SetupGraph.AInTxBx11.Text = CStr(SetupInfoTemp.SlotTxBx11)
        End If


        ' Analog 51 follows the same two-flag rule as Analog 11, with SlotTxBx51 written into
        ' AInTxBx51.
        If SetupInfoTemp.AinPenCkBx51 = True And SetupInfoTemp.SlotCkBx51 = True Then
            ControlMain.Chart1.Series("Analog 51").IsVisibleInLegend = True
            ControlMain.Chart1.Series("Analog 51").Enabled = True
            SetupGraph.AinCkBx51.Text = "On"
            SetupGraph.AinCkBx51.Checked = True
            SetupGraph.AinCkBx51.Visible = True
            SetupGraph.AInBtn51.Visible = True
            SetupGraph.AInTxBx51.Visible = True
            SetupGraph.AInTxBx51.Text = CStr(SetupInfoTemp.SlotTxBx51)
        End If


        '**************************************************************************************************
        '--------------  End Set Analog Pens For Trends ----------------
        '**************************************************************************************************

    End Sub

End Class
