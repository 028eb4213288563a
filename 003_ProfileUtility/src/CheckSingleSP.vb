''' <summary>
''' Reads whether a single setpoint is active for cascade loop 1 or loop 2, then renames that loop's
''' displays to match. Status1 and Status2 each read one holding register on port handle 0 and poll
''' until the read finishes or a count runs out. When the read completes, values 62 and 63 set
''' SingleSP1 or SingleSP2 and the matching check box on Control1. That flag then picks whether the
''' cascade secondary or primary input name heads the chart legends, profile axis, setup-graph,
''' tolerance and main-form labels. Both methods share Main1.CommError, which a timeout sets and a
''' completed poll clears, and both write the Y-axis title of the Profile1 chart they are given.
''' </summary>
Public Class CheckSingleSP
    ''' <summary>
    ''' Runs only when cascade loop 1 is in use. Only the F4Channels = 0 path reads the device. The
    ''' other two paths relabel from the SingleSP1 value already held, using zone names from
    ''' SetupInfoTemp for the loop's legends.
    ''' </summary>
    Public Shared Sub Status1(SetupInfoTemp As SetupInfo, ControlMain As Main1, SlaveAddress As Integer, Control As Control1, ComPort As AxMBAXPLib.AxMbaxp,
                       Profile1 As Profile1, Tolerance As Tolerance)
        'Checks the Single Setpoint Register, if addressed
        'Turns control stuff and graph appropriately
        If ControlMain.Cascade1Used Then
            If ControlMain.F4Channels = 0 Then
                ' Queues a one-register read at CascadeSingleSPAddr1 from SlaveAddress on handle
                ' 0, and UpdateOnce starts it. The result is taken from Register(0, 0) only after
                ' the busy poll below.
                ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.CascadeSingleSPAddr1, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim I = 0
                Dim CommErrorOnEntry = ControlMain.CommError
                Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And ControlMain.CommError = False
                    I += 1
                    ' Fires exactly once, on the last permitted count. The message number 191
                    ' tells this loop's timeout apart from loop 2's, which is 192.
                    If I = MainStartup.TimeoutCount Then
                        MessageBox.Show("191-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                Loop
                ' Any poll that ends before the count clears an earlier error. If TimeoutCount is
                ' 0 or less, the loop never runs and I = 0 fails this test, so CommError keeps its
                ' value and the register is ignored.
                If I < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Register(0, 0) is read even after a timeout, so it then holds whatever handle 0
                ' last received; it is acted on only when this read completed. Only 62 and 63 are
                ' acted on. Any other value, or an incomplete read, leaves SingleSP1 and
                ' the check box as they were, and the labels below follow that earlier state.
                Dim CheckSingleSP = ComPort.Register(0, 0)
                If Not CommErrorOnEntry And I < MainStartup.TimeoutCount Then
                    Select Case CheckSingleSP
                        Case 62
                            Control.SingleSPCkBx1.Checked = False
                            ControlMain.SingleSP1 = False
                        Case 63
                            Control.SingleSPCkBx1.Checked = True
                            ControlMain.SingleSP1 = True
                    End Select
                End If
                ' From here on, all three paths follow one pattern. With single setpoint on,
                ' labels are headed by the cascade secondary input name; with it off, by the
                ' primary input name.
                If ControlMain.SingleSP1 = True Then
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                    ' Any exception in these legend and axis writes is swallowed, for example a
                    ' missing series name or an empty chart-area collection. The writes after the
                    ' failing one in the block are then skipped.
                    Try
                        ControlMain.Chart1.Series("PID 1 Current SP").LegendText = ControlMain.CascadeSecInput1 & " Current SP"

                        ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Profile Current SP"
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadeSecInput1 & " Heat PWR"
                        ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = ControlMain.CascadeSecInput1 & " Cool PWR"
                        ' The Y-axis title is only the input name plus a trailing space.
                        Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                    Catch
                    End Try
                    ' This write sits outside the Try. An exception from the series lookup here
                    ' therefore reaches the caller instead of being swallowed. RampEnabled1 picks
                    ' "Target SP" over "Setpoint" for the legend.
                    If ControlMain.RampEnabled1 = True Then
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Target SP"
                    Else
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Setpoint"
                    End If
                    ' The current wording is kept and only the name before it is replaced. For
                    ' example, "Zone Target SP" becomes "<secondary input> Target SP"; any text
                    ' without "Target SP" becomes "<secondary input> Setpoint".
                    If SetupGraph.SPLabel1.Text.Contains("Target SP") Then
                        SetupGraph.SPLabel1.Text = ControlMain.CascadeSecInput1 & " Target SP"
                    Else
                        SetupGraph.SPLabel1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                    End If
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                    SetupGraph.PIDCurSP1.Text = ControlMain.CascadeSecInput1 & " Current SP"
                    SetupGraph.PID1Heat.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                    SetupGraph.PID1Cool.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                    ' ControlLoopName1 is set from ZoneName1 only when single setpoint is on; the
                    ' primary branch leaves it unchanged.
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                    If ControlMain.SPLbl1.Text.Contains("Target SP") Then
                        ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Target SP"
                    Else
                        ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                    End If
                    ControlMain.CurSPLbl1.Text = ControlMain.CascadeSecInput1 & " Current SP"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                Else
                    ' In the primary branch a space comes before the line break, unlike the
                    ' secondary branch.
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Current SP"
                    Try
                        ' This is the only branch that tests the charts for Nothing before
                        ' writing. The RampEnabled1 legend write below still uses Chart1 outside
                        ' any Try.
                        If ControlMain.Chart1 IsNot Nothing Then
                            ControlMain.Chart1.Series("PID 1 Current SP").LegendText = ControlMain.CascadePriInput1 & " Current SP"
                            ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Profile Current SP"
                            ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = ControlMain.CascadePriInput1 & " Heat PWR"
                            ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = ControlMain.CascadePriInput1 & " Cool PWR"
                            If Profile1.Chart1 IsNot Nothing Then
                                Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                            End If
                        End If
                    Catch
                    End Try
                    If ControlMain.RampEnabled1 = True Then
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Target SP"
                    Else
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Setpoint"
                    End If
                    If SetupGraph.SPLabel1.Text.Contains("Target SP") Then
                        SetupGraph.SPLabel1.Text = ControlMain.CascadePriInput1 & " Target SP"
                    Else
                        SetupGraph.SPLabel1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                    End If
                    SetupGraph.PIDCurSP1.Text = ControlMain.CascadePriInput1 & " Current SP"
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                    SetupGraph.PID1Heat.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                    SetupGraph.PID1Cool.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                    If ControlMain.SPLbl1.Text.Contains("Target SP") Then
                        ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Target SP"
                    Else
                        ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                    End If
                    ControlMain.CurSPLbl1.Text = ControlMain.CascadePriInput1 & " Current SP"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                End If
            ElseIf (SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0) Then
                'F4 Is assigned In the ZoneNamber region
                If ControlMain.SingleSP1 = True Then
                    ' Reached when F4Channels is nonzero and F4ChannelNumber is from 1 to 3. No
                    ' register is read, so SingleSP1 keeps whatever the last completed read or
                    ' other code left.
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                    Try
                        ' Here the loop's setpoint, heat and cool legends use ZoneName1, while the
                        ' profile setpoint, axis and tolerance texts use the cascade input name.
                        ' RampEnabled1 is not consulted, so the legend always ends in " Setpoint".
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"

                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Heat PWR"
                        ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName1 & " Cool PWR"
                        ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Profile Current SP"
                        Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                    Catch
                    End Try
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName1
                    ' This path always writes " Setpoint" and does not update CurSPLbl1 or
                    ' PIDCurSP1.
                    ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                Else
                    ' With single setpoint off on this path, the loop's legends and setup-graph
                    ' labels take ZoneName3. The profile and tolerance texts take the primary
                    ' input name, and ControlLoopName1 is left unchanged.
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Current SP"
                    Try
                        ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Profile Current SP"
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Setpoint"
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName3 & " Heat PWR"
                        ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName3 & " Cool PWR"
                        Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                    Catch
                    End Try
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName3 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName3 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName3 & " " & "Cool PWR"
                    ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                End If
                'F4 Is assigned, setpoint on off is not checked, and annoying caveat
            Else
                If ControlMain.SingleSP1 = True Then
                    ' Reached when F4Channels is nonzero and F4ChannelNumber is 0, 4 or more, or
                    ' negative. Again no read is made. The secondary branch names the loop from
                    ' ZoneName2 and also sets ControlLoopName1 to ZoneName2.
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadeSecInput1 & vbNewLine & "Profile Current SP"
                    Try
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Heat PWR"
                        ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName2 & " Cool PWR"
                        ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Profile Current SP"
                        Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadeSecInput1 & " "
                    Catch
                    End Try
                    If ControlMain.RampEnabled1 = True Then
                        ' Overwrites the "PID 1 Setpoint" legend written from ZoneName2 inside the
                        ' Try just above. After this step the legend carries the cascade input
                        ' name, with Target SP or Setpoint chosen by RampEnabled1.
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Target SP"
                    Else
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadeSecInput1 & " Setpoint"
                    End If
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName2 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName2 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName2 & " " & "Cool PWR"
                    ControlMain.ControlLoopName1 = SetupInfoTemp.ZoneName2
                    ControlMain.SPLbl1.Text = ControlMain.CascadeSecInput1 & " Setpoint"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadeSecInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadeSecInput1 & " Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadeSecInput1 & " Tolerance Bands"
                Else
                    ControlMain.TargetSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Target SP"
                    ControlMain.CurrentSPLbl1.Text = ControlMain.CascadePriInput1 & " " & vbNewLine & "Profile Current SP"
                    Try
                        ControlMain.Chart1.Series("Current Setpoint").LegendText = ControlMain.CascadePriInput1 & " Profile Current SP"
                        ' In the primary branch of this path the loop's legends use ZoneName1. The
                        ' RampEnabled1 choice below again replaces the setpoint legend with the
                        ' primary input name.
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"
                        ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Heat PWR"
                        ControlMain.Chart1.Series("PID 1 Cool PWR").LegendText = SetupInfoTemp.ZoneName1 & " Cool PWR"
                        Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadePriInput1 & " "
                    Catch
                    End Try
                    If ControlMain.RampEnabled1 = True Then
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Target SP"
                    Else
                        ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = ControlMain.CascadePriInput1 & " Setpoint"
                    End If
                    SetupGraph.ProfileSPGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                    SetupGraph.SPLabel1.Text = SetupInfoTemp.ZoneName1 & " " & "Setpoint"
                    SetupGraph.PID1Heat.Text = SetupInfoTemp.ZoneName1 & " " & "Heat PWR"
                    SetupGraph.PID1Cool.Text = SetupInfoTemp.ZoneName1 & " " & "Cool PWR"
                    ControlMain.SPLbl1.Text = ControlMain.CascadePriInput1 & " Setpoint"
                    ControlMain.PIDHeatLbl1.Text = ControlMain.CascadePriInput1 & " Heat PWR"
                    ControlMain.PIDCoolLbl1.Text = ControlMain.CascadePriInput1 & " Cool PWR"
                    Tolerance.TolGrpBx1.Text = ControlMain.CascadePriInput1 & " Tolerance Bands"
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same read-and-relabel sequence as Status1, for cascade loop 2 at CascadeSingleSPAddr2. It
    ''' has no F4 branches, so the device is always read when Cascade2Used is True. It does not
    ''' consult RampEnabled2.
    ''' </summary>
    Public Shared Sub Status2(SetupInfoTemp As SetupInfo, ControlMain As Main1, SlaveAddress As Integer, Control As Control1, ComPort As AxMBAXPLib.AxMbaxp,
                       Profile1 As Profile1, Tolerance As Tolerance)
        'Checks the Single Setpoint Register, if addressed
        'Turns control stuff and graph appropriately
        If ControlMain.Cascade2Used Then
            ComPort.ReadHoldingRegisters(0, SlaveAddress, ControlMain.CascadeSingleSPAddr2, 1, MainStartup.UpdateRate0) 'single SP ppl2
            ComPort.UpdateOnce(0)
            Dim I = 0
            ' As in Status1: a CommError already set on entry skips the loop, so the flag is
            ' cleared, but this call's register value is not acted on.
            Dim CommErrorOnEntry = ControlMain.CommError
            Do While ComPort.IsBusy(0) And I < MainStartup.TimeoutCount And ControlMain.CommError = False
                I += 1
                If I = MainStartup.TimeoutCount Then
                    ' Message 192 marks a timeout on the loop 2 read. It appears only on the final
                    ' permitted count.
                    MessageBox.Show("192-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            Loop
            If I < MainStartup.TimeoutCount Then
                ControlMain.CommError = False
            End If
            Dim CheckSingleSP = ComPort.Register(0, 0)
            ' Only 62 and 63 change SingleSP2 and the check box, and only when this read
            ' completed. Any other value, or an incomplete read, keeps the previous state.
            If Not CommErrorOnEntry And I < MainStartup.TimeoutCount Then
                Select Case CheckSingleSP
                    Case 62
                        Control.SingleSPCkBx2.Checked = False
                        ControlMain.SingleSP2 = False
                    Case 63
                        Control.SingleSPCkBx2.Checked = True
                        ControlMain.SingleSP2 = True
                End Select
            End If
            ' SingleSP2 chooses between CascadeSecInput2 and CascadePriInput2 for every label
            ' below. On an incomplete read it keeps its earlier value.
            If ControlMain.SingleSP2 = True Then
                Try
                    ControlMain.Chart1.Series("PID 2 Current SP").LegendText = ControlMain.CascadeSecInput2 & " Current SP"
                    ControlMain.Chart1.Series("Current Setpoint 2").LegendText = ControlMain.CascadeSecInput2 & " Profile Current SP"
                    ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = ControlMain.CascadeSecInput2 & " Heat PWR"
                    ControlMain.Chart1.Series("PID 2 Cool PWR").LegendText = ControlMain.CascadeSecInput2 & " Cool PWR"
                    ' This is the same Profile1 axis title that Status1 writes. When both calls
                    ' get the same form, the title from whichever runs later stays.
                    Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadeSecInput2 & " "
                Catch
                End Try
                ' SPLabel2 keeps its current "Target SP" or "Setpoint" wording and only the
                ' leading name changes.
                If SetupGraph.SPLabel2.Text.Contains("Target SP") Then
                    SetupGraph.SPLabel2.Text = ControlMain.CascadeSecInput2 & " Target SP"
                Else
                    SetupGraph.SPLabel2.Text = ControlMain.CascadeSecInput2 & " Setpoint"
                End If
                SetupGraph.ProfileSPGrpBx2.Text = ControlMain.CascadeSecInput2 & " Tolerance Bands"
                Tolerance.TolGrpBx2.Text = ControlMain.CascadeSecInput2 & " Tolerance Bands"

                SetupGraph.PIDCurSP2.Text = ControlMain.CascadeSecInput2 & " Current SP"
                SetupGraph.PID2Heat.Text = ControlMain.CascadeSecInput2 & " Heat PWR"
                SetupGraph.PID2Cool.Text = ControlMain.CascadeSecInput2 & " Cool PWR"
                ' ControlLoopName2 is set from ZoneName2 only when single setpoint is on.
                ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                ' Unlike SPLabel2 above, the main-form label always ends in " Target SP", whatever
                ' its previous text.
                ControlMain.SPLbl2.Text = ControlMain.CascadeSecInput2 & " Target SP"
                ControlMain.CurSPLbl2.Text = ControlMain.CascadeSecInput2 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = ControlMain.CascadeSecInput2 & " Heat PWR"
                ControlMain.PIDCoolLbl2.Text = ControlMain.CascadeSecInput2 & " Cool PWR"
            Else
                Try
                    ControlMain.Chart1.Series("PID 2 Current SP").LegendText = ControlMain.CascadePriInput2 & " Current SP"
                    ControlMain.Chart1.Series("Current Setpoint 2").LegendText = ControlMain.CascadePriInput2 & " Profile Current SP"
                    ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = ControlMain.CascadePriInput2 & " Heat PWR"
                    ControlMain.Chart1.Series("PID 2 Cool PWR").LegendText = ControlMain.CascadePriInput2 & " Cool PWR"
                    Profile1.Chart1.ChartAreas.Item(0).AxisY.Title = ControlMain.CascadePriInput2 & " "
                Catch
                End Try
                ' The primary branch mirrors the secondary one but leaves ControlLoopName2
                ' unchanged.
                If SetupGraph.SPLabel2.Text.Contains("Target SP") Then
                    SetupGraph.SPLabel2.Text = ControlMain.CascadePriInput2 & " Target SP"
                Else
                    SetupGraph.SPLabel2.Text = ControlMain.CascadePriInput2 & " Setpoint"
                End If
                SetupGraph.PIDCurSP2.Text = ControlMain.CascadePriInput2 & " Current SP"
                SetupGraph.ProfileSPGrpBx2.Text = ControlMain.CascadePriInput2 & " Tolerance Bands"
                Tolerance.TolGrpBx2.Text = ControlMain.CascadePriInput2 & " Tolerance Bands"
                SetupGraph.PID2Heat.Text = ControlMain.CascadePriInput2 & " Heat PWR"
                SetupGraph.PID2Cool.Text = ControlMain.CascadePriInput2 & " Cool PWR"
                ControlMain.SPLbl2.Text = ControlMain.CascadePriInput2 & " Target SP"
                ControlMain.CurSPLbl2.Text = ControlMain.CascadePriInput2 & " Current SP"
                ControlMain.PIDHeatLbl2.Text = ControlMain.CascadePriInput2 & " Heat PWR"
                ControlMain.PIDCoolLbl2.Text = ControlMain.CascadePriInput2 & " Cool PWR"
            End If
        End If
    End Sub
End Class
