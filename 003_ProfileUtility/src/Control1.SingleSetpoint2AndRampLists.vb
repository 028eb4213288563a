' Handles operator changes to a controller's cascade loop 2 single-setpoint checkbox and to the
' ramp action and ramp scale lists of loops 1 to 4, writing each change to the controller and
' recording it in the audit trail. Every handler follows the same path: it runs only once IsLoaded
' is True, optionally asks the user to log in again through Login1, maps the selection to a
' register value, writes it through ComPort request slot 0, and then calls AddAudit.Controller
' with the old and new values. The old value travels between handlers in the shared TempValue
' field. The DropDown handlers fill it with the item shown before the list opens, and the checkbox
' handler derives it from the new checked state. The single-setpoint handler also renames chart
' series and labels on ControlMain, Profile1, SetupGraph and Tolerance, so loop 2 is labelled with
' either its secondary or its primary cascade input name.
Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    Private Sub SingleSPCkBx2_CheckedChanged(sender As Object, e As EventArgs) Handles SingleSPCkBx2.CheckedChanged
        ' Me.Text is saved here and written back from FormLoaded after SelectForm.Used, so the
        ' title that call sees and possibly changes does not leak into this form's caption.
        Dim FormLoaded As String = Me.Text
        SelectForm.Used(FormLoaded, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Me.Text = FormLoaded
        Try
            ' Changes raised while IsLoaded is False are ignored entirely: no login prompt, no
            ' controller write and no audit entry.
            If IsLoaded = True Then
                ' With re-authentication turned on, Login1 is shown modally and the change goes
                ' ahead only if it returns OK and MainStartup.LoginFlag is True. With it turned
                ' off, the change goes ahead without a prompt.
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    ' Without setup info there is no network address or zone name to use, so
                    ' nothing is written or audited, but Login1 is still disposed below.
                    If Not SetupInfoTemp Is Nothing Then
                        ' TempValue records the state before the click as text. It is the opposite
                        ' of the new state, so checking the box gives TempValue "False" and new
                        ' value "True" in the audit call.
                        If SingleSPCkBx2.Checked = False Then
                            TempValue = "True"
                        Else
                            TempValue = "False"
                        End If
                        If SingleSPCkBx2.Checked = True Then
                            Try
                                ' The target register is the cascade single-setpoint address plus
                                ' the setup's RuiOffset. The value goes into Register(0, 0) after
                                ' the preset call and before UpdateOnce(0), so the send carries
                                ' it. A checked box writes 63 and an unchecked one writes 62.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 63
                                ComPort.UpdateOnce(0)
                            Catch ex As Exception

                            End Try

                            ' The loop counts passes, not elapsed time, while ComPort reports
                            ' request 0 busy. For example, with TimeoutCount 500, a request still
                            ' busy on pass 500 shows error 115 and sets CommError, which ends the
                            ' loop.
                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                                Timeout += 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("115-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            ' A finish before the limit clears CommError. If CommError was already
                            ' True on entry, the loop never runs, Timeout stays 0, and the flag is
                            ' cleared here as well.
                            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        Else
                            Try
                                ' Same write as the checked branch, but with value 62, and the
                                ' timeout message carries code 116 so the two branches can be told
                                ' apart.
                                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.CascadeSingleSPAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                                ComPort.Register(0, 0) = 62
                                ComPort.UpdateOnce(0)
                            Catch ex As Exception

                            End Try

                            Dim Timeout As Integer = 0
                            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                                Timeout += 1
                                If Timeout = MainStartup.TimeoutCount Then
                                    MessageBox.Show("116-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                                    ControlMain.CommError = True
                                End If
                            End While
                            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        End If

                        ' Enabling single setpoint labels loop 2 with the secondary cascade input
                        ' name everywhere below. Disabling it switches back to the primary input
                        ' name.
                        If SingleSPCkBx2.Checked = True Then
                            ControlGrpBx2.Text = "Cascade Loop 2 - Single Setpoint Enabled"
                            ' The chart renames sit in their own Try, so a missing series or chart
                            ' area stops only these renames, not the label updates that follow.
                            Try
                                ControlMain.Chart1.Series("PID 3 Current SP").LegendText = $"{ControlMain.CascadeSecInput2} Current SP"
                                ControlMain.Chart1.Series("Current Setpoint 3").LegendText = $"{ControlMain.CascadeSecInput2} Profile Current SP"
                                ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = $"{ControlMain.CascadeSecInput2} Heat PWR"
                                ControlMain.Chart1.Series("PID 3 Cool PWR").LegendText = $"{ControlMain.CascadeSecInput2} Cool PWR"
                                Profile1.Chart1.ChartAreas(0).AxisY.Title = $"{ControlMain.CascadeSecInput2} "
                            Catch ex As Exception

                            End Try

                            ControlMain.SingleSP2 = True
                            ' The label keeps its current wording and only swaps the input-name
                            ' prefix. For example, "Temp Target SP" becomes "<secondary> Target
                            ' SP", while any label without "Target SP" becomes "<secondary>
                            ' Setpoint".
                            If SetupGraph.SPLabel2.Text.Contains("Target SP") = True Then
                                SetupGraph.SPLabel2.Text = $"{ControlMain.CascadeSecInput2} Target SP"
                            Else
                                SetupGraph.SPLabel2.Text = $"{ControlMain.CascadeSecInput2} Setpoint"
                            End If
                            SetupGraph.ProfileSPGrpBx2.Text = $"{ControlMain.CascadeSecInput2} Tolerance Bands"
                            SetupGraph.PIDCurSP2.Text = $"{ControlMain.CascadeSecInput2} Current SP"
                            SetupGraph.PID2Heat.Text = $"{ControlMain.CascadeSecInput2} Heat PWR"
                            SetupGraph.PID2Cool.Text = $"{ControlMain.CascadeSecInput2} Cool PWR"
                            Tolerance.TolGrpBx2.Text = $"{ControlMain.CascadeSecInput2} Tolerance Bands"
                            ' Only the enabling branch copies ZoneName2 into ControlLoopName2.
                            ' Disabling leaves the loop name as it was.
                            ControlMain.ControlLoopName2 = SetupInfoTemp.ZoneName2
                            ControlMain.SPLbl2.Text = $"{ControlMain.CascadeSecInput2} Target SP"
                            ControlMain.CurSPLbl2.Text = $"{ControlMain.CascadeSecInput2} Current SP"
                            ControlMain.PIDHeatLbl2.Text = $"{ControlMain.CascadeSecInput2} Heat PWR"
                            ControlMain.PIDCoolLbl2.Text = $"{ControlMain.CascadeSecInput2} Cool PWR"
                        Else
                            ' Mirror of the enabling branch, using CascadePriInput2 for the same
                            ' chart series and the Profile1 axis title.
                            Try
                                ControlMain.Chart1.Series("PID 3 Current SP").LegendText = $"{ControlMain.CascadePriInput2} Current SP"
                                ControlMain.Chart1.Series("Current Setpoint 3").LegendText = $"{ControlMain.CascadePriInput2} Profile Current SP"
                                ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = $"{ControlMain.CascadePriInput2} Heat PWR"
                                ControlMain.Chart1.Series("PID 3 Cool PWR").LegendText = $"{ControlMain.CascadePriInput2} Cool PWR"
                                Profile1.Chart1.ChartAreas(0).AxisY.Title = $"{ControlMain.CascadePriInput2} "
                            Catch ex As Exception

                            End Try

                            ControlGrpBx2.Text = "Cascade Loop 2"
                            ControlMain.SingleSP2 = False
                            If SetupGraph.SPLabel2.Text.Contains("Target SP") = True Then
                                SetupGraph.SPLabel2.Text = $"{ControlMain.CascadePriInput2} Target SP"
                            Else
                                SetupGraph.SPLabel2.Text = $"{ControlMain.CascadePriInput2} Setpoint"
                            End If
                            SetupGraph.PIDCurSP2.Text = $"{ControlMain.CascadePriInput2} Current SP"
                            SetupGraph.ProfileSPGrpBx2.Text = $"{ControlMain.CascadePriInput2} Tolerance Bands"
                            SetupGraph.PID2Heat.Text = $"{ControlMain.CascadePriInput2} Heat PWR"
                            SetupGraph.PID2Cool.Text = $"{ControlMain.CascadePriInput2} Cool PWR"
                            ControlMain.SPLbl2.Text = $"{ControlMain.CascadePriInput2} Target SP"
                            ControlMain.CurSPLbl2.Text = $"{ControlMain.CascadePriInput2} Current SP"
                            ControlMain.PIDHeatLbl2.Text = $"{ControlMain.CascadePriInput2} Heat PWR"
                            ControlMain.PIDCoolLbl2.Text = $"{ControlMain.CascadePriInput2} Cool PWR"
                            Tolerance.TolGrpBx2.Text = $"{ControlMain.CascadePriInput2} Tolerance Bands"
                        End If
                        ' The audit runs for both directions of the change, pairing TempValue with
                        ' the checkbox's new state.
                        AddAudit.Controller(ControlMain, TempValue, SingleSPCkBx2.Checked.ToString(), "Single Setpoint CheckBox " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                    End If
                    ' Login1 is disposed after every accepted change, including when
                    ' re-authentication was off and the dialog was never shown.
                    Login1.Dispose()
                Else
                    ' A rejected login undoes the click. The handler is detached while the
                    ' checkbox is flipped back, so the revert does not re-enter this method and
                    ' prompt for a login again.
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                    RemoveHandler SingleSPCkBx2.CheckedChanged, AddressOf SingleSPCkBx2_CheckedChanged
                    SingleSPCkBx2.Checked = Not SingleSPCkBx2.Checked
                    AddHandler SingleSPCkBx2.CheckedChanged, AddressOf SingleSPCkBx2_CheckedChanged
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ramp action for loop 1, using the same login gate as the checkbox. TempValue should hold the
    ''' item captured by RampActionCmboBx1_DropDown before the user picked the new one.
    ''' </summary>
    Private Sub RampActionCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampActionCmboBx1.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampAction As Integer = 0
                    ' List positions map to controller codes: 0→62, 1→88, 2→85, 3→13. Any other
                    ' index, such as -1 with nothing selected, leaves RampAction at 0, and 0 is
                    ' what gets written.
                    Select Case RampActionCmboBx1.SelectedIndex
                        Case 0 : RampAction = 62
                        Case 1 : RampAction = 88
                        Case 2 : RampAction = 85
                        Case 3 : RampAction = 13
                    End Select
                    ' Loop 1's ramp action register is RampActionAddr1 offset by RuiOffset. The
                    ' value is set between the preset and the single update, as in the checkbox
                    ' handler.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampActionAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampAction
                    ComPort.UpdateOnce(0)

                    ' WaitFor.F4CommOK receives the port after the send. Both outcomes of its
                    ' result reach the SkipEvent label, so execution continues the same way
                    ' whichever it returns.
                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
SkipEvent:
                    End If
                    Login1.Dispose()
                Else
                    ' A rejected login exits before the audit block below, so only accepted
                    ' changes reach AddAudit.Controller. The list itself keeps the newly picked
                    ' item.
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                    Exit Sub
                End If

                ' The audit runs outside the login branch, after Login1 has already been disposed.
                ' It records TempValue as the old value and the selected item text as the new
                ' value, tagged with ZoneName1.
                If TempValue IsNot RampActionCmboBx1.SelectedItem.ToString And TempValue IsNot "" Then
                    AddAudit.Controller(ControlMain, TempValue, RampActionCmboBx1.SelectedItem.ToString(), "Change Ramp Action " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ramp scale for loop 1. It has no DropDown capture in this class, so TempValue holds whatever
    ''' value any handler last stored in the shared field.
    ''' </summary>
    Private Sub RampScaleCmboBx1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampScaleCmboBx1.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampScale As Integer = 0
                    ' Index 0 writes 39 and index 1 writes 57. Any other index writes 0.
                    Select Case RampScaleCmboBx1.SelectedIndex
                        Case 0 : RampScale = 39
                        Case 1 : RampScale = 57
                    End Select
                    ' Loops 1 and 2 add RuiOffset to the ramp scale address. Loops 3 and 4 below
                    ' use their addresses unchanged.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampScaleAddr1 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampScale
                    ComPort.UpdateOnce(0)

                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
' Unlike the ramp action handlers, the audit and the Login1 disposal happen here inside the
' accepted-login branch. A rejected login therefore never reaches them.
SkipEvent:

                        If TempValue IsNot RampScaleCmboBx1.SelectedItem.ToString And TempValue IsNot "" Then
                            AddAudit.Controller(ControlMain, TempValue, RampScaleCmboBx1.SelectedItem.ToString(), "Change Ramp Scale " & SetupInfoTemp.ZoneName1, SetupInfoTemp, DataLogSettingsTemp)
                        End If
                        Login1.Dispose()

                    End If
                Else
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loop 2's ramp scale handler works like loop 1's, except the guard below skips index 2
    ''' completely.
    ''' </summary>
    Private Sub RampScaleCmboBx2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampScaleCmboBx2.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                ' Picking the third entry (index 2) does nothing at all: no login prompt, no
                ' register write and no audit entry.
                If RampScaleCmboBx2.SelectedIndex <> 2 Then
                    If MainStartup.Menus.ReAuthenticationCkBx = True Then
                        Login1.ShowDialog()
                    End If
                    If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                        Dim RampScale As Integer = 0
                        Select Case RampScaleCmboBx2.SelectedIndex
                            Case 0 : RampScale = 39
                            Case 1 : RampScale = 57
                        End Select
                        ' The write goes to RampScaleAddr2 plus RuiOffset, with the same 0→39,
                        ' 1→57 mapping as loop 1.
                        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampScaleAddr2 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                        ComPort.Register(0, 0) = RampScale
                        ComPort.UpdateOnce(0)

                        Dim ResetWait = WaitFor.F4CommOK(ComPort)
                        If ResetWait = True Then
                            GoTo SkipEvent
                        Else
SkipEvent:

                            ' The audit entry is tagged with ZoneName2.
                            If TempValue IsNot RampScaleCmboBx2.SelectedItem.ToString And TempValue IsNot "" Then
                                AddAudit.Controller(ControlMain, TempValue, RampScaleCmboBx2.SelectedItem.ToString(), "Change Ramp Scale " & SetupInfoTemp.ZoneName2, SetupInfoTemp, DataLogSettingsTemp)
                            End If
                            Login1.Dispose()

                        End If
                    Else
                        MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                        Login1.Dispose()
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loop 3 ramp scale, with the same login gate, value mapping and audit flow as loop 1.
    ''' </summary>
    Private Sub RampScaleCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampScaleCmboBx3.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampScale As Integer = 0
                    Select Case RampScaleCmboBx3.SelectedIndex
                        Case 0 : RampScale = 39
                        Case 1 : RampScale = 57
                    End Select
                    ' RampScaleAddr3 is used without adding RuiOffset, unlike the loop 1 and loop
                    ' 2 scale writes.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampScaleAddr3, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampScale
                    ComPort.UpdateOnce(0)

                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
SkipEvent:

                        ' The audit entry is tagged with ZoneName3.
                        If TempValue IsNot RampScaleCmboBx3.SelectedItem.ToString And TempValue IsNot "" Then
                            AddAudit.Controller(ControlMain, TempValue, RampScaleCmboBx3.SelectedItem.ToString(), "Change Ramp Scale " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                        End If
                        Login1.Dispose()

                    End If
                Else
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loop 4 ramp scale, identical to loop 3 apart from the register address and the zone name.
    ''' </summary>
    Private Sub RampScaleCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampScaleCmboBx4.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampScale As Integer = 0
                    Select Case RampScaleCmboBx4.SelectedIndex
                        Case 0 : RampScale = 39
                        Case 1 : RampScale = 57
                    End Select
                    ' RampScaleAddr4 is also written without RuiOffset.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampScaleAddr4, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampScale
                    ComPort.UpdateOnce(0)

                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
SkipEvent:

                        ' The audit entry is tagged with ZoneName4.
                        If TempValue IsNot RampScaleCmboBx4.SelectedItem.ToString And TempValue IsNot "" Then
                            AddAudit.Controller(ControlMain, TempValue, RampScaleCmboBx4.SelectedItem.ToString(), "Change Ramp Scale " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                        End If
                        Login1.Dispose()


                    End If
                Else
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when the list opens, before the user can pick a new entry. It stores the current item
    ''' so the selection handler can audit the value that was replaced.
    ''' </summary>
    Private Sub RampActionCmboBx1_DropDown(sender As Object, e As EventArgs) Handles RampActionCmboBx1.DropDown
        TempValue = RampActionCmboBx1.SelectedItem

    End Sub

    ''' <summary>
    ''' Same capture for the loop 2 ramp action list, into the same shared TempValue field.
    ''' </summary>
    Private Sub RampActionCmboBx2_DropDown(sender As Object, e As EventArgs) Handles RampActionCmboBx2.DropDown
        TempValue = RampActionCmboBx2.SelectedItem

    End Sub

    ''' <summary>
    ''' Loop 3 ramp action, using the same 0→62, 1→88, 2→85, 3→13 mapping as loop 1. Unlike the loop
    ''' 3 ramp scale, its address does add RuiOffset.
    ''' </summary>
    Private Sub RampActionCmboBx3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampActionCmboBx3.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampAction As Integer = 0
                    Select Case RampActionCmboBx3.SelectedIndex
                        Case 0 : RampAction = 62
                        Case 1 : RampAction = 88
                        Case 2 : RampAction = 85
                        Case 3 : RampAction = 13
                    End Select
                    ' The register written is RampActionAddr3 plus RuiOffset.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampActionAddr3 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampAction
                    ComPort.UpdateOnce(0)

                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
SkipEvent:
                    End If
                    Login1.Dispose()

                Else
                    ' Exit Sub on a rejected login skips the audit below, so the controller is not
                    ' written and no entry is recorded.
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                    Exit Sub
                End If

                ' The audit uses TempValue as the old value and the current item text as the new
                ' one, tagged with ZoneName3.
                If TempValue IsNot RampActionCmboBx3.SelectedItem.ToString And TempValue IsNot "" Then
                    AddAudit.Controller(ControlMain, TempValue, RampActionCmboBx3.SelectedItem.ToString(), "Change Ramp Action " & SetupInfoTemp.ZoneName3, SetupInfoTemp, DataLogSettingsTemp)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loop 4 ramp action, matching loop 3 except for RampActionAddr4 and ZoneName4.
    ''' </summary>
    Private Sub RampActionCmboBx4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RampActionCmboBx4.SelectedIndexChanged
        Try
            If IsLoaded = True Then
                If MainStartup.Menus.ReAuthenticationCkBx = True Then
                    Login1.ShowDialog()
                End If
                If (Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True) Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                    Dim RampAction As Integer = 0
                    Select Case RampActionCmboBx4.SelectedIndex
                        Case 0 : RampAction = 62
                        Case 1 : RampAction = 88
                        Case 2 : RampAction = 85
                        Case 3 : RampAction = 13
                    End Select
                    ' The register written is RampActionAddr4 plus RuiOffset, with the same value
                    ' placed in slot 0 before the single update.
                    ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, ControlMain.RampActionAddr4 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                    ComPort.Register(0, 0) = RampAction
                    ComPort.UpdateOnce(0)

                    Dim ResetWait = WaitFor.F4CommOK(ComPort)
                    If ResetWait = True Then
                        GoTo SkipEvent
                    Else
SkipEvent:
                    End If
                    Login1.Dispose()

                Else
                    ' A rejected login leaves without writing or auditing. An accepted one falls
                    ' through to the audit check after Login1 is disposed.
                    MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
                    Login1.Dispose()
                    Exit Sub
                End If

                ' The audit uses TempValue as the old value and the new item text as the new one,
                ' tagged with ZoneName4. Any exception here or earlier is caught by the outer Try
                ' and dropped, so the handler simply stops at the failing step.
                If TempValue IsNot RampActionCmboBx4.SelectedItem.ToString And TempValue IsNot "" Then
                    AddAudit.Controller(ControlMain, TempValue, RampActionCmboBx4.SelectedItem.ToString(), "Change Ramp Action " & SetupInfoTemp.ZoneName4, SetupInfoTemp, DataLogSettingsTemp)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
