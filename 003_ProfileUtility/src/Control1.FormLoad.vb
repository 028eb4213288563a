Imports AxMBAXPLib

Partial Public Class Control1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows only the loops the configured controller has and reads each shown loop's mode. The
    ''' whole body sits in a Try with an empty Catch, so an exception at any step stops the
    ''' remaining steps with no message, and IsLoaded stays unset.
    ''' </summary>
    Private Sub Control1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Because the Catch takes every exception and does nothing, the Load event still returns
        ' normally, so the window opens showing whatever layout and labels had been set before the
        ' failing step.
        Try
            ' Both operands of the Or and both of the And are always evaluated, because these
            ' Visual Basic operators do not short-circuit. MainStartup.Menus.DisplayScale is
            ' therefore read on every load, even when the version test alone already decides the
            ' result.
            Dim osVersion As Version = System.Environment.OSVersion.Version
            ' Version 6.1 is also reported by Windows Server 2008 R2, which skips scaling as well.
            ' DisplayScale being True skips scaling on any version.
            If (osVersion.Major = 6 And osVersion.Minor = 1) Or MainStartup.Menus.DisplayScale = True Then 'Not scaling if Windows 7
                'Do Nothing If Windows 7/
            Else
                ' Every resize call in this block has a FindAllControls call on the same container
                ' just before it. The form-wide pair runs first and the per-group-box pairs
                ' follow, so keep each pair together and in this order when adding another
                ' container.
                rs.FindAllControls(Me)
                ' Target size is the current size times the scale factors, rounded by CInt to the
                ' nearest pixel with halves going to even. For example, 800 x 450 at 1.25 and 1.5
                ' gives 1000 x 675, and a height of 403 at 1.5 gives 604.5, which becomes 604.
                Dim sz As New System.Drawing.Size(CInt(Me.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
                ' This call receives the form's present width and height and the target size sz
                ' computed just above. The form itself is not resized until Me.Size is set at the
                ' end of this block, so both sizes reach this call unchanged.
                rs.ResizeAllControls(Me, Me.Width, Me.Height, sz)


                ' Each group box gets its own pass after the form-wide one, including boxes hidden
                ' further down, so every box is sized before its visibility is decided.
                rs.FindAllControls(Me.ControlGrpBx1)
                ' All four group boxes get the same literal pair 429, 297, whatever size each box
                ' has in the designer. Changing the pair on one line affects only that box.
                rs.ResizeAllGroupBoxControls(Me.ControlGrpBx1, 429, 297)
                rs.FindAllControls(Me.ControlGrpBx2)
                ' Group box 2 goes through the same find-then-resize pair as box 1, with the same
                ' literal pair.
                rs.ResizeAllGroupBoxControls(Me.ControlGrpBx2, 429, 297)
                rs.FindAllControls(Me.ControlGrpBx3)
                ' Group boxes 3 and 4 are resized here even though most layouts below hide them,
                ' so they already have scaled sizes if a later branch shows them.
                rs.ResizeAllGroupBoxControls(Me.ControlGrpBx3, 429, 297)
                rs.FindAllControls(Me.ControlGrpBx4)
                ' This is the last per-box pass. Only after it is Me.Size changed to the scaled
                ' size.
                rs.ResizeAllGroupBoxControls(Me.ControlGrpBx4, 429, 297)


                ' Kept after the resize calls, which read Me.Width and Me.Height as the unscaled
                ' size.
                Me.Size = sz
            End If
            ' Centering uses the form's current size, so it has to follow the resize above.
            Me.CenterToScreen()

            ' This runs on every load, before the IsLoaded test and whether or not scaling ran. It
            ' receives this form twice, once by its title and once as Me, together with the other
            ' objects listed. An exception here skips all the layout and register work below.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Me, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Everything below, including the register reads and the setpoint choice at the end,
            ' runs only when ControlMain reports it is loaded. Otherwise the window opens with
            ' designer visibility and no controller traffic.
            If ControlMain.Isloaded = True Then
                ' The node address is taken once here. The channel 0 and channel 10 branches
                ' assign the same SetupInfoTemp.NetworkAddr again before their reads, so a change
                ' to the address source has to be made at all three places.
                Dim NetworkAddress As Integer
                ' Every ReadHoldingRegisters call below uses this one address. Loops are told
                ' apart by register address, not by node.
                NetworkAddress = SetupInfoTemp.NetworkAddr
                ' Every per-loop control starts hidden, so each model branch below only has to
                ' turn on what that model has. Group boxes 3 and 4 are hidden as whole boxes.
                Auto1Btn.Visible = False
                ' Loops 3 and 4 are not hidden control by control; they are hidden through
                ' ControlGrpBx3 and ControlGrpBx4 below.
                Auto2Btn.Visible = False
                Manual1Btn.Visible = False
                Manual2Btn.Visible = False
                Off1Btn.Visible = False
                Off2Btn.Visible = False
                ' The mode captions and their value labels start hidden. Only a branch that shows
                ' a loop's mode buttons turns them back on.
                ControlModeLbl1.Visible = False
                ControlModeLbl2.Visible = False
                ' Hiding a mode label does not clear its text. The setpoint choice near the end
                ' reads the text, so a hidden label can still decide between the power and
                ' closed-loop setpoints.
                Cmode1Label.Visible = False
                Cmode2Label.Visible = False
                ' Only SingleSPCkBx2, MonitorLbl2 and Monitor2 are reset here. SingleSPCkBx1,
                ' MonitorLbl1 and Monitor1 keep their designer visibility unless a branch sets
                ' them.
                SingleSPCkBx2.Visible = False
                MonitorLbl2.Visible = False
                Monitor2.Visible = False
                ' Both power setpoints start hidden. The Manual test near the end decides which of
                ' PowerSP and ClosedLoopSP each of loops 1 and 2 finally shows.
                PowerSP1.Visible = False
                PowerSP2.Visible = False
                ' With every group box hidden here, a box is visible later only if a branch turned
                ' it on. The channel 0 reads depend on that: they test ControlGrpBx1 to
                ' ControlGrpBx4 Visible to decide which mode registers to read.
                ControlGrpBx1.Visible = False
                ControlGrpBx2.Visible = False
                ControlGrpBx3.Visible = False
                ' After this line, channel numbers that match none of the four branches below,
                ' such as 5, keep all four boxes hidden through the end of the handler.
                ControlGrpBx4.Visible = False

                ' Covers F4ChannelNumber below 4 and not 0, negatives included. Only layout is set
                ' here: no register is read, so the mode labels keep their existing text when the
                ' setpoint choice is made at the end.
                If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                    ' For channel numbers 1 to 3 the ramp controls of all four loops are hidden.
                    ' The channel 20 branch hides the same set plus the cooling power controls,
                    ' and channels 0 and 10 leave them as the designer set them.
                    RampActionCmboBx1.Visible = False
                    RampActionCmboBx2.Visible = False
                    RampActionCmboBx3.Visible = False
                    RampActionCmboBx4.Visible = False
                    RampLbl1.Visible = False
                    RampLbl2.Visible = False
                    RampLbl3.Visible = False
                    RampLbl4.Visible = False
                    RampScaleLbl1.Visible = False
                    RampScaleLbl2.Visible = False
                    RampRateLbl1.Visible = False
                    RampRateLbl2.Visible = False
                    RampScaleCmboBx1.Visible = False
                    RampScaleCmboBx2.Visible = False
                    RampRateBtn1.Visible = False
                    RampRateLbl1.Visible = False
                    RampRateBtn2.Visible = False
                    RampRateLbl2.Visible = False

                    ' Zones 2 and 3 are examined only inside this block, so with ZoneButton1 other
                    ' than YES nothing in this branch is shown.
                    If SetupInfoTemp.ZoneButton1 = "YES" Then 'StatusButton Zone1
                        ' ZoneLoopComboBox1 values 0, 1 and 8 each set a layout; any other value
                        ' leaves group box 1 hidden.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then 'ContolLoop Loop
                            ' A plain loop on zone 1 takes the zone name for its value caption.
                            ' The title appends a fixed suffix to that name, so a ZoneName1 of
                            ' Oven gives the title Oven Control Loop 1.
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                        End If
                        ' The tests on ZoneLoopComboBox1 are separate Ifs, not ElseIf, but each
                        ' compares against a different value, so at most one of the three runs.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then 'ContolLoop CAS
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ' For a cascade the title comes from ControlMain.CascadePriInput1
                            ' rather than from the zone name. The monitor caption is set from the
                            ' secondary input two lines down.
                            ControlGrpBx1.Text = ControlMain.CascadePriInput1 & " Cascade Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                            MonitorLbl1.Text = ControlMain.CascadeSecInput1

                        End If
                        ' For Ratio the zone name is set but group box 1 stays hidden.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 8 Then 'ContolLoop Ratio
                            ' Loop1Temp is still set to ZoneName1, but the box stays hidden. That
                            ' leaves group box 1 free for the zone 3 plain-loop case further down.
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Visible = False
                            ClosedLoopSP1.Visible = True
                        End If

                        ' Only the plain loop setting 0 is handled for zone 2 inside this test.
                        ' The cascade setting 1 is handled by the separate test after the zone 3
                        ' block.
                        If SetupInfoTemp.ZoneButton2 = "YES" Then 'StatusButton Zone2
                            If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then 'ContolLoop Loop
                                Loop2Temp.Text = SetupInfoTemp.ZoneName2
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop 2"
                                ClosedLoopSP2.Visible = True
                                ControlGrpBx2.Visible = True
                            End If
                        End If
                        ' A cascade on zone 3 is shown in group box 2, not 3, and overwrites the
                        ' title zone 2 put there.
                        If SetupInfoTemp.ZoneButton3 = "YES" Then
                            ' Even though this block is about zone 3, the value caption takes
                            ' ZoneName2. It also shows SingleSPCkBx2, which the reset at the top
                            ' hid.
                            If SetupInfoTemp.ZoneLoopComboBox3 = 1 Then 'ContolLoop CAS
                                Loop2Temp.Text = SetupInfoTemp.ZoneName2
                                ' The exact title Cascade Loop 2 is tested again only in the
                                ' channel 0 and channel 10 branches. With channel numbers 1 to 3
                                ' those branches do not run, so in this path the title is never
                                ' used to switch captions.
                                ControlGrpBx2.Text = "Cascade Loop 2"
                                SingleSPCkBx2.Visible = True
                                ControlGrpBx2.Visible = True
                                ClosedLoopSP2.Visible = True
                                MonitorLbl2.Text = ControlMain.CascadeSecInput1
                            End If
                            ' A plain loop on zone 3 moves into group box 1 only while that box is
                            ' still hidden. For example, with ZoneLoopComboBox1 at 8, box 1 stays
                            ' hidden above, so a zone 3 setting of 0 shows box 1 with ZoneName3 as
                            ' its value caption.
                            If SetupInfoTemp.ZoneLoopComboBox3 = 0 And ControlGrpBx1.Visible = False Then 'ContolLoop Loop
                                Loop1Temp.Text = SetupInfoTemp.ZoneName3
                                ' Here the title is the fixed text Control Loop 1, without a zone
                                ' name in front. This differs from the zone 1 plain-loop title
                                ' above.
                                ControlGrpBx1.Text = "Control Loop 1"
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                            End If
                        End If
                        ' Unlike the zone 2 block above, this does not test ZoneButton2. A cascade
                        ' setting on zone 2 hides group box 2 even when that zone is off,
                        ' including after the zone 3 block showed it.
                        If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then 'ContolLoop CAS
                            ' ClosedLoopSP2 is set visible although its box is hidden. The
                            ' setpoint choice at the end sets ClosedLoopSP2 again either way.
                            Loop2Temp.Text = SetupInfoTemp.ZoneName2
                            ControlGrpBx2.Visible = False
                            ClosedLoopSP2.Visible = True
                        End If
                    End If
                End If
                ' F4TConfig picks the layout as a one-character code. Codes 1 to 4 show that many
                ' plain loops. Codes 6 to 9 make loop 1 a cascade and show one to four loops.
                ' Codes A to C show two cascades and then none, one or two more loops. A code with
                ' no case, such as 5, leaves every group box hidden, so no mode is read.
                If SetupInfoTemp.F4ChannelNumber = 0 Then
                    ' Each Case sets both the layout and the captions. Each loop is shown only
                    ' when its SetupInfoTemp Loop flag is exactly YES, so a code can show fewer
                    ' loops than it names if some of those flags are off.
                    Select Case SetupInfoTemp.F4TConfig
                        Case "1"
                            ' The flag test compares against the exact string YES. Any other text
                            ' leaves loop 1 hidden, and then no mode register is read for it.
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                ' Plain loops hide the single setpoint box and the monitor row for
                                ' loop 1. These are exactly the controls that the cascade codes A
                                ' to C turn on.
                                SingleSPCkBx1.Visible = False
                                MonitorLbl1.Visible = False
                                Monitor1.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ' The title is written twice, and the later assignment of
                                ' ZoneName1 is what remains. The test for the exact title Cascade
                                ' Loop 1 near the end therefore matches here only if ZoneName1
                                ' itself is that text.
                                ControlGrpBx1.Text = "Control Loop 1"
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                        Case "2"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                SingleSPCkBx1.Visible = False
                                MonitorLbl1.Visible = False
                                Monitor1.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = "Control Loop 1"
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            ' Loop 2 follows the same pattern as loop 1, using ZoneName2 for both
                            ' its value caption and its title.
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName2
                                ControlGrpBx2.Text = "Control Loop 2"
                                ClosedLoopSP2.Visible = True
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                        Case "3"
                            ' Codes 3 and 4 repeat the loop 1 and loop 2 blocks of code 2
                            ' unchanged and add loops 3 and 4.
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                SingleSPCkBx1.Visible = False
                                MonitorLbl1.Visible = False
                                Monitor1.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = "Control Loop 1"
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName2
                                ControlGrpBx2.Text = "Control Loop 2"
                                ClosedLoopSP2.Visible = True
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                            ' In codes 3 and 4, loop 3 sets only its mode controls and its title.
                            ' Loop3Temp is not written, so its value caption keeps whatever text
                            ' it already had.
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ' Making ControlGrpBx3 visible is what causes the Mode3ActiveAddr
                                ' read after the Select.
                                ControlGrpBx3.Visible = True
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName3
                            End If
                        Case "4"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                SingleSPCkBx1.Visible = False
                                MonitorLbl1.Visible = False
                                Monitor1.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = "Control Loop 1"
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName2
                                ControlGrpBx2.Text = "Control Loop 2"
                                ClosedLoopSP2.Visible = True
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ControlGrpBx3.Visible = True
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName3
                            End If
                            ' Loop 4 mirrors loop 3: it sets its title from ZoneName4, shows its
                            ' box so the Mode4ActiveAddr read runs, and leaves Loop4Temp
                            ' unwritten.
                            If SetupInfoTemp.Loop4 = "YES" Then
                                Auto4Btn.Visible = True
                                Manual4Btn.Visible = True
                                OffBtn4.Visible = True
                                ControlModeLbl4.Visible = True
                                CMode4Label.Visible = True
                                ControlGrpBx4.Visible = True
                                ControlGrpBx4.Text = SetupInfoTemp.ZoneName4
                            End If
                        ' Loop 1 runs as a cascade: the primary input names the process value row
                        ' and the secondary input names the monitor.
                        Case "6"
                            ' Code 6 does not set ClosedLoopSP1 or the monitor row visible. The
                            ' final setpoint choice later shows either ClosedLoopSP1 or PowerSP1,
                            ' and MonitorLbl1 and Monitor1 keep their designer visibility.
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                ' Only the monitor caption text is set. The reset at the top does
                                ' not touch MonitorLbl1, so whether it is seen depends on its
                                ' designer setting.
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                ' The loop 1 block hides SingleSPCkBx2, the second loop's check
                                ' box. The reset at the top had already hidden it, so this line
                                ' has no visible effect when loop 2 is off.
                                SingleSPCkBx2.Visible = False
                                ControlGrpBx1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                        Case "7"
                            ' The loop 1 block of codes 7, 8 and 9 is identical to code 6.
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                ControlGrpBx1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            ' From code 7 on, loop 1 uses zone names 1 and 2, so loop 2 takes
                            ' ZoneName3, loop 3 ZoneName4 and loop 4 ZoneName5.
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                ' Loop 2 is titled ZoneName3, while its value caption is copied
                                ' from ControlMain.Zone2Lbl rather than from a SetupInfoTemp name.
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                ' The caption is copied from ControlMain's zone label as it stands
                                ' when this window loads.
                                Loop2Temp.Text = ControlMain.Zone2Lbl.Text
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                        Case "8"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                ControlGrpBx1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                ' The same copy from ControlMain.Zone2Lbl as in code 7. The
                                ' caption therefore shows that label's text as of this load.
                                Loop2Temp.Text = ControlMain.Zone2Lbl.Text
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ControlGrpBx3.Visible = True
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName4
                                ' Loop 3's value caption comes from ControlMain.Zone3Lbl, unlike
                                ' codes 3 and 4, where Loop3Temp is not written at all.
                                Loop3Temp.Text = ControlMain.Zone3Lbl.Text
                            End If
                        Case "9"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                ControlGrpBx1.Visible = True
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                ControlGrpBx2.Visible = True
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                Loop2Temp.Text = ControlMain.Zone2Lbl.Text
                                SingleSPCkBx2.Visible = False
                                MonitorLbl2.Visible = False
                                Monitor2.Visible = False
                            End If
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ControlGrpBx3.Visible = True
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName4
                                Loop3Temp.Text = ControlMain.Zone3Lbl.Text

                            End If
                            ' Loop 4 takes ZoneName5 for its title and ControlMain.Zone4Lbl for
                            ' its value caption, following the shift by one zone name that the
                            ' cascade on loop 1 causes.
                            If SetupInfoTemp.Loop4 = "YES" Then
                                Auto4Btn.Visible = True
                                Manual4Btn.Visible = True
                                OffBtn4.Visible = True
                                ControlModeLbl4.Visible = True
                                CMode4Label.Visible = True
                                ControlGrpBx4.Visible = True
                                ControlGrpBx4.Text = SetupInfoTemp.ZoneName5
                                Loop4Temp.Text = ControlMain.Zone4Lbl.Text
                            End If
                        ' Each cascade uses two zone names: loop 1 takes ZoneName1, loop 2
                        ' ZoneName3, loop 3 ZoneName5 and loop 4 ZoneName6. The cascade input
                        ' names written first are overwritten a few lines down; the zone name and
                        ' CASInnerName1 are what remain.
                        Case "A"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                ' MonitorLbl1 and Loop1Temp are first set from ControlMain's
                                ' cascade inputs, then overwritten below by CASInnerName1 and
                                ' ZoneName1. Only those later values remain.
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                                ' Codes A to C show SingleSPCkBx1. Its Checked state, tested after
                                ' CheckSingleSP runs, can later replace Loop1Temp with
                                ' CascadeSecInput1.
                                SingleSPCkBx1.Visible = True
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                MonitorLbl1.Text = SetupInfoTemp.CASInnerName1
                                ' Unlike codes 6 to 9, the cascade codes set the monitor row
                                ' visible explicitly. They do this for loop 1 here and for loop 2
                                ' below.
                                Monitor1.Visible = True
                                MonitorLbl1.Visible = True
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                ' As with loop 1, both cascade-input captions written here are
                                ' replaced a few lines down, by CASInnerName2 and ZoneName3.
                                MonitorLbl2.Text = ControlMain.CascadeSecInput2
                                Loop2Temp.Text = ControlMain.CascadePriInput2
                                SingleSPCkBx2.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName3
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                ' SingleSPCkBx2 is set visible twice and the title is set to
                                ' ZoneName3 twice. The result is the same as setting each once.
                                SingleSPCkBx2.Visible = True
                                ControlGrpBx2.Visible = True
                                ClosedLoopSP2.Visible = True
                                MonitorLbl2.Text = SetupInfoTemp.CASInnerName2
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                Monitor2.Visible = True
                                MonitorLbl2.Visible = True
                            End If
                        Case "B"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                                SingleSPCkBx1.Visible = True
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                MonitorLbl1.Text = SetupInfoTemp.CASInnerName1
                                Monitor1.Visible = True
                                MonitorLbl1.Visible = True
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                MonitorLbl2.Text = ControlMain.CascadeSecInput2
                                Loop2Temp.Text = ControlMain.CascadePriInput2
                                SingleSPCkBx2.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName3
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                SingleSPCkBx2.Visible = True
                                ControlGrpBx2.Visible = True
                                ClosedLoopSP2.Visible = True
                                MonitorLbl2.Text = SetupInfoTemp.CASInnerName2
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                Monitor2.Visible = True
                                MonitorLbl2.Visible = True
                            End If
                            ' Code B's third loop takes ZoneName5 for both its title and its value
                            ' caption. That fits the pattern of two zone names per cascade given
                            ' above.
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ControlGrpBx3.Visible = True
                                ' Unlike codes 8 and 9, loop 3's caption here comes from
                                ' SetupInfoTemp, not from ControlMain.Zone3Lbl.
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName5
                                Loop3Temp.Text = SetupInfoTemp.ZoneName5
                            End If
                        Case "C"
                            If SetupInfoTemp.Loop1 = "YES" Then
                                Auto1Btn.Visible = True
                                Manual1Btn.Visible = True
                                Off1Btn.Visible = True
                                ControlModeLbl1.Visible = True
                                Cmode1Label.Visible = True
                                MonitorLbl1.Text = ControlMain.CascadeSecInput1
                                Loop1Temp.Text = ControlMain.CascadePriInput1
                                SingleSPCkBx2.Visible = False
                                Loop1Temp.Text = SetupInfoTemp.ZoneName1
                                ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                                SingleSPCkBx1.Visible = True
                                ControlGrpBx1.Visible = True
                                ClosedLoopSP1.Visible = True
                                MonitorLbl1.Text = SetupInfoTemp.CASInnerName1
                                Monitor1.Visible = True
                                MonitorLbl1.Visible = True
                            End If
                            If SetupInfoTemp.Loop2 = "YES" Then
                                Auto2Btn.Visible = True
                                Manual2Btn.Visible = True
                                Off2Btn.Visible = True
                                ControlModeLbl2.Visible = True
                                Cmode2Label.Visible = True
                                MonitorLbl2.Text = ControlMain.CascadeSecInput2
                                Loop2Temp.Text = ControlMain.CascadePriInput2
                                SingleSPCkBx2.Visible = True
                                Loop2Temp.Text = SetupInfoTemp.ZoneName3
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                SingleSPCkBx2.Visible = True
                                ControlGrpBx2.Visible = True
                                ClosedLoopSP2.Visible = True
                                MonitorLbl2.Text = SetupInfoTemp.CASInnerName2
                                ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                                Monitor2.Visible = True
                                MonitorLbl2.Visible = True
                            End If
                            If SetupInfoTemp.Loop3 = "YES" Then
                                Auto3Btn.Visible = True
                                Manual3Btn.Visible = True
                                OffBtn3.Visible = True
                                ControlModeLbl3.Visible = True
                                CMode3Label.Visible = True
                                ControlGrpBx3.Visible = True
                                ControlGrpBx3.Text = SetupInfoTemp.ZoneName5
                                Loop3Temp.Text = SetupInfoTemp.ZoneName5
                            End If
                            ' Code C adds loop 4, with ZoneName6 used for both title and caption.
                            If SetupInfoTemp.Loop4 = "YES" Then
                                Auto4Btn.Visible = True
                                Manual4Btn.Visible = True
                                OffBtn4.Visible = True
                                ControlModeLbl4.Visible = True
                                CMode4Label.Visible = True
                                ControlGrpBx4.Visible = True
                                ControlGrpBx4.Text = SetupInfoTemp.ZoneName6
                                Loop4Temp.Text = SetupInfoTemp.ZoneName6
                            End If
                    End Select
                    ' Every read in this branch goes to the same node, SetupInfoTemp.NetworkAddr.
                    NetworkAddress = SetupInfoTemp.NetworkAddr
                    ' A mode is read only for loops whose group box is visible at this point.
                    ' Hidden loops keep their existing label text.
                    If ControlGrpBx1.Visible = True Then
                        ' Every read uses slot 0 and one register, so each block must decode
                        ' Register(0, 0) before the next block issues its request. Loops 1 and 2
                        ' add RuiOffset to the register address; loops 3 and 4 below use their
                        ' addresses as they are.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode1ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ' The request is set up on slot 0 first, and then UpdateOnce is called on
                        ' the same slot. The wait and the decode below also use slot 0, so a
                        ' change of slot number has to be made in all four calls.
                        ComPort.UpdateOnce(0)
                        ' Each read block declares its own check counter inside its If, so counts
                        ' never carry over from one loop's read to the next.
                        Dim check As Integer = 0
                        ' The limit counts polls, not time: nothing inside sleeps or pumps
                        ' messages, so how long TimeoutCount allows depends on how fast IsBusy
                        ' returns. The wait runs even when CommError is already True on entry, so
                        ' the next line clears the flag only after this request has finished.
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            ' Worked example: with TimeoutCount 3 and IsBusy staying True, check
                            ' goes 1, 2, 3; at 3 the message shows and the loop ends. With
                            ' TimeoutCount 0 or below, the loop body never runs, no message
                            ' appears and CommError is left unchanged.
                            check = check + 1
                            ' The message shows once, on the pass where check reaches
                            ' TimeoutCount. Reaching that count also ends the loop. The
                            ' register below is still decoded, so a timed-out read shows whatever
                            ' slot 0 holds, which becomes Error unless it is 10, 54 or 62.
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                ' The number prefix 117 identifies this read, loop 1 in the
                                ' channel 0 branch.
                                MessageBox.Show("117-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                                ' Setting the flag on ControlMain makes the failure visible
                                ' outside this form. The clear on the line after the loop is
                                ' skipped, because check equals TimeoutCount.
                                ControlMain.CommError = True
                            End If
                        Loop
                        ' A read that finished before the limit clears CommError on ControlMain as
                        ' a whole, not only for this loop.
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        ' Only 10, 54 and 62 map to a mode; any other value shows Error. The label
                        ' text, not the register, drives the setpoint choice further down.
                        If ComPort.Register(0, 0) = 10 Then
                            ' The tests are an ElseIf chain, so Register(0, 0) is read up to three
                            ' times. Each read takes the value from the same finished request.
                            Cmode1Label.Text = "Auto"
                        ElseIf ComPort.Register(0, 0) = 54 Then
                            Cmode1Label.Text = "Manual"
                        ElseIf ComPort.Register(0, 0) = 62 Then
                            Cmode1Label.Text = "Off"
                        Else : Cmode1Label.Text = "Error"
                        End If
                    End If
                    ' The read depends only on the box's visibility at this point. A loop whose
                    ' Loop flag was off therefore leaves Cmode2Label with its previous text.
                    If ControlGrpBx2.Visible = True Then
                        ' Same request pattern as loop 1, against Mode2ActiveAddr plus RuiOffset.
                        ' Each timeout message carries its own number prefix, so the prefix tells
                        ' which read failed.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode2ActiveAddr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim check As Integer = 0
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            check = check + 1
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                ' Prefix 138 marks the loop 2 read in the channel 0 branch.
                                MessageBox.Show("138-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                                ControlMain.CommError = True
                            End If
                        Loop
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False

                        If ComPort.Register(0, 0) = 10 Then
                            Cmode2Label.Text = "Auto"
                        ElseIf ComPort.Register(0, 0) = 54 Then
                            Cmode2Label.Text = "Manual"
                        ElseIf ComPort.Register(0, 0) = 62 Then
                            Cmode2Label.Text = "Off"
                        Else : Cmode2Label.Text = "Error"
                        End If
                    End If
                    If ControlGrpBx3.Visible = True Then
                        ' Loop 3 reads Mode3ActiveAddr with no RuiOffset added. Only loops 1 and 2
                        ' are shifted by that offset.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode3ActiveAddr, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim check As Integer = 0
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            check = check + 1
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                ' This message alone also shows the count limit and the CommError
                                ' flag. The flag shown is its value before the next line sets it
                                ' True, so a read that was clean so far reports False.
                                MessageBox.Show("118-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC" & " Count:" & MainStartup.TimeoutCount.ToString _
                                                 & " ErrorFlag:" & ControlMain.CommError.ToString)
                                ControlMain.CommError = True

                            End If
                        Loop
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False

                        If ComPort.Register(0, 0) = 10 Then
                            CMode3Label.Text = "Auto"
                        ElseIf ComPort.Register(0, 0) = 54 Then
                            CMode3Label.Text = "Manual"
                        ElseIf ComPort.Register(0, 0) = 62 Then
                            CMode3Label.Text = "Off"
                        Else : CMode3Label.Text = "Error"
                        End If
                    End If
                    If ControlGrpBx4.Visible = True Then
                        ' Loop 4 reads Mode4ActiveAddr, also without RuiOffset. Its timeout
                        ' message uses prefix 119.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode4ActiveAddr, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim check As Integer = 0
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            check = check + 1
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                MessageBox.Show("119-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                                ControlMain.CommError = True
                            End If
                        Loop
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False

                        If ComPort.Register(0, 0) = 10 Then
                            CMode4Label.Text = "Auto"
                        ElseIf ComPort.Register(0, 0) = 54 Then
                            CMode4Label.Text = "Manual"
                        ElseIf ComPort.Register(0, 0) = 62 Then
                            CMode4Label.Text = "Off"
                        Else : CMode4Label.Text = "Error"
                        End If
                    End If
                    ' Only the exact text Manual switches to the power setpoint. Auto, Off, Error,
                    ' or the text left on a label whose loop was not read all keep the closed-loop
                    ' setpoint visible.
                    If Cmode1Label.Text = "Manual" Then
                        ' This setpoint choice for loops 1 and 2 is made again, identically, after
                        ' the branches end. Only loops 3 and 4 rely on this branch alone.
                        PowerSP1.Visible = True
                        ClosedLoopSP1.Visible = False
                    Else
                        PowerSP1.Visible = False
                        ClosedLoopSP1.Visible = True
                    End If
                    If Cmode2Label.Text = "Manual" Then
                        PowerSP2.Visible = True
                        ClosedLoopSP2.Visible = False
                    Else
                        PowerSP2.Visible = False
                        ClosedLoopSP2.Visible = True
                    End If
                    ' PowerSP3, ClosedLoopSP3 and the loop 4 pair are set only here. For every
                    ' other channel number their visibility stays as the designer set it.
                    If CMode3Label.Text = "Manual" Then
                        PowerSP3.Visible = True
                        ClosedLoopSP3.Visible = False
                    Else
                        PowerSP3.Visible = False
                        ClosedLoopSP3.Visible = True
                    End If
                    If CMode4Label.Text = "Manual" Then
                        PowerSP4.Visible = True
                        ClosedLoopSP4.Visible = False
                    Else
                        PowerSP4.Visible = False
                        ClosedLoopSP4.Visible = True
                    End If

                    ' These two calls run after the mode labels and setpoint visibility are
                    ' settled and before the SingleSPCkBx1 and SingleSPCkBx2 Checked tests below
                    ' read the boxes. They receive this form, the port and the same node address
                    ' used for the reads.
                    CheckSingleSP.Status1(SetupInfoTemp, ControlMain, NetworkAddress, Me, ComPort, Profile1, Tolerance)
                    CheckSingleSP.Status2(SetupInfoTemp, ControlMain, NetworkAddress, Me, ComPort, Profile1, Tolerance)
                    If SingleSPCkBx1.Checked Then
                        ' When the box is checked, the value caption chosen in the Select, such as
                        ' ZoneName1 for codes A to C, is replaced with
                        ' ControlMain.CascadeSecInput1.
                        Loop1Temp.Text = ControlMain.CascadeSecInput1
                    End If

                    ' This matches only the exact title text. None of the F4TConfig cases above
                    ' writes that text, since they title group box 2 with ZoneName2 or ZoneName3.
                    If ControlGrpBx2.Text = "Cascade Loop 2" Then
                        MonitorLbl2.Text = ControlMain.CascadeSecInput2
                        Loop2Temp.Text = ControlMain.CascadePriInput2
                    End If
                    ' This runs after the title test above, so a checked box wins and Loop2Temp
                    ' ends as CascadeSecInput2 even when the title matched.
                    If SingleSPCkBx2.Checked Then
                        Loop2Temp.Text = ControlMain.CascadeSecInput2
                    End If

                    ' Process values are copied once from ControlMain at load; nothing in this
                    ' handler refreshes them.
                    PV1.Text = ControlMain.ZoneValue1.Text
                    ' PV1 and PV2 are copied again, with the same values, after the branches end.
                    ' PV3 and PV4 are copied only in this branch.
                    PV2.Text = ControlMain.ZoneValue2.Text
                    PV3.Text = ControlMain.ZoneValue3.Text
                    PV4.Text = ControlMain.ZoneValue4.Text
                    ' Monitor1 receives the same text as PV1, ControlMain.ZoneValue1.
                    Monitor1.Text = ControlMain.ZoneValue1.Text

                End If

                ' For whole-number channel numbers this matches only 10.
                If SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11 Then
                    ' Channel 10 shows at most loops 1 and 2. Group boxes 3 and 4 are hidden again
                    ' here, and so no read or setpoint choice is made for them.
                    ControlGrpBx3.Visible = False
                    ControlGrpBx4.Visible = False
                    NetworkAddress = SetupInfoTemp.NetworkAddr
                    ' Only the loop 2 single-setpoint and monitor controls are hidden. Loop 1's
                    ' may be shown below when ZoneLoopComboBox1 is 1.
                    SingleSPCkBx2.Visible = False
                    MonitorLbl2.Visible = False
                    Monitor2.Visible = False
                    ' With AutoCheck off, a click no longer toggles the box. Changing CheckState
                    ' in code still raises its CheckedChanged and CheckStateChanged events.
                    SingleSPCkBx1.AutoCheck = False

                    ' Unchecked and Checked swap; an Indeterminate box is left as it is. The
                    ' swapped state is what the SingleSPCkBx1.Checked test further down sees.
                    Select Case SingleSPCkBx1.CheckState
                        ' Example: a box that is Unchecked here becomes Checked, so the Checked
                        ' test below replaces Loop1Temp with CascadeSecInput1 even though the box
                        ' ends Unchecked if SingleSetpointEnabled1 is False.
                        Case CheckState.Unchecked
                            SingleSPCkBx1.CheckState = CheckState.Checked
                        Case CheckState.Checked
                            SingleSPCkBx1.CheckState = CheckState.Unchecked
                    End Select


                    ' Mode buttons for loop 1 appear whenever zone 1 is on, even when the loop
                    ' setting below leaves group box 1 hidden.
                    If SetupInfoTemp.ZoneButton1 = "YES" Then
                        ' Unlike channel 20, channel 10 shows the Off button for loop 1.
                        Auto1Btn.Visible = True
                        Manual1Btn.Visible = True
                        Off1Btn.Visible = True
                        ControlModeLbl1.Visible = True
                        Cmode1Label.Visible = True
                        ' This branch reads Mode1Addr, where the channel 0 branch reads
                        ' Mode1ActiveAddr. The read happens whenever zone 1 is on, before the loop
                        ' setting below decides whether group box 1 is shown.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode1Addr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ' The same slot 0 request, trigger, wait and decode sequence as in the
                        ' channel 0 branch, with its own timeout prefix 120.
                        ComPort.UpdateOnce(0)
                        Dim check As Integer = 0
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            check = check + 1
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                MessageBox.Show("120-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                                ControlMain.CommError = True
                            End If
                        Loop
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        ' Select Case with Case Is gives the same 10, 54 and 62 mapping as the
                        ' ElseIf chains of the channel 0 branch, but it reads the register only
                        ' once.
                        Select Case ComPort.Register((0), (0))
                            Case Is = 10
                                Cmode1Label.Text = "Auto"
                            Case Is = 54
                                Cmode1Label.Text = "Manual"
                            Case Is = 62
                                Cmode1Label.Text = "Off"
                            Case Else
                                Cmode1Label.Text = "Error"
                        End Select
                        ' Setting 0 gives the fixed title Control Loop 1, and setting 1 titles the
                        ' box ZoneName1 and shows SingleSPCkBx1. Any other value leaves the box
                        ' hidden, even though its mode was already read and shown.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then 'ContolLoop Loop
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = "Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                        End If
                        ' For setting 1 only SingleSPCkBx1 is shown. The monitor row and
                        ' MonitorLbl1 text are left as they were, unlike the cascade codes of
                        ' channel 0.
                        If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then 'ContolLoop Loop
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            SingleSPCkBx1.Visible = True
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                        End If
                    Else
                        ' The box is already hidden from the reset at the top. This repeats that
                        ' state for a zone 1 that is not exactly YES.
                        ControlGrpBx1.Visible = False
                    End If


                    ' Zone 2 follows zone 1: its mode buttons and Off button are shown when the
                    ' zone is on, whatever its loop setting.
                    If SetupInfoTemp.ZoneButton2 = "YES" Then
                        Auto2Btn.Visible = True
                        Manual2Btn.Visible = True
                        Off2Btn.Visible = True
                        ControlModeLbl2.Visible = True
                        Cmode2Label.Visible = True
                        If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then 'ContolLoop Loop
                            ControlGrpBx2.Visible = True
                            Loop2Temp.Text = SetupInfoTemp.ZoneName2
                            ControlGrpBx2.Text = "Control Loop 2"
                            ClosedLoopSP2.Visible = True
                        End If
                        ' Value 1 sets group box 2 visible and then hidden, so it ends hidden and
                        ' the mode read below is skipped.
                        If SetupInfoTemp.ZoneLoopComboBox2 = 1 Then 'ContolLoop Loop
                            ControlGrpBx2.Visible = True
                            Loop2Temp.Text = SetupInfoTemp.ZoneName2
                            ControlGrpBx2.Visible = False
                            ClosedLoopSP2.Visible = True
                        End If
                    Else
                        ' When zone 2 is off, its mode buttons stay hidden from the reset and the
                        ' read below is skipped.
                        ControlGrpBx2.Visible = False
                    End If
                    ' The read depends only on the visibility settled above. Zone 2 being on is
                    ' not enough if its loop setting is neither 0 nor 1.
                    If ControlGrpBx2.Visible = True Then
                        ' Loop 2 reads Mode2Addr plus RuiOffset, the channel 10 counterpart of
                        ' Mode2ActiveAddr. Its timeout message uses prefix 56.
                        ComPort.ReadHoldingRegisters(0, NetworkAddress, ControlMain.Mode2Addr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
                        ComPort.UpdateOnce(0)
                        Dim check As Integer = 0
                        Do While ComPort.IsBusy(0) And check < MainStartup.TimeoutCount
                            check = check + 1
                            If check = MainStartup.TimeoutCount Then 'Port Error: breaks do Loop in IsBusy
                                MessageBox.Show("56-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")

                                ControlMain.CommError = True
                            End If
                        Loop
                        If check < MainStartup.TimeoutCount Then ControlMain.CommError = False
                        Select Case ComPort.Register((0), (0))
                            Case Is = 10
                                Cmode2Label.Text = "Auto"
                            Case Is = 54
                                Cmode2Label.Text = "Manual"
                            Case Is = 62
                                Cmode2Label.Text = "Off"
                            Case Else
                                Cmode2Label.Text = "Error"
                        End Select
                    Else
                        ' Reached only when the box is already hidden, so this assignment changes
                        ' nothing.
                        ControlGrpBx2.Visible = False
                    End If
                    ' The setpoint pair is chosen right after the reads and chosen again
                    ' identically after the branches end, so either block alone decides the same
                    ' result.
                    If Cmode1Label.Text = "Manual" Then
                        PowerSP1.Visible = True
                        ClosedLoopSP1.Visible = False
                    Else
                        PowerSP1.Visible = False
                        ClosedLoopSP1.Visible = True
                    End If
                    If Cmode2Label.Text = "Manual" Then
                        PowerSP2.Visible = True
                        ClosedLoopSP2.Visible = False
                    Else
                        PowerSP2.Visible = False
                        ClosedLoopSP2.Visible = True
                    End If
                    ' This matches only the exact text. Within this branch the title is set to
                    ' Control Loop 1 or ZoneName1, so it matches only when ZoneName1 is that text,
                    ' or when the box keeps an earlier title because its loop setting was neither
                    ' 0 nor 1.
                    If ControlGrpBx1.Text = "Cascade Loop 1" Then
                        MonitorLbl1.Text = ControlMain.CascadeSecInput1
                        Loop1Temp.Text = ControlMain.CascadePriInput1
                    End If
                    ' This test sees the toggled state from the Select above, not yet the state
                    ' taken from SingleSetpointEnabled1.
                    If SingleSPCkBx1.Checked Then
                        Loop1Temp.Text = ControlMain.CascadeSecInput1
                    End If
                    If ControlGrpBx2.Text = "Cascade Loop 2" Then
                        MonitorLbl2.Text = ControlMain.CascadeSecInput2
                        Loop2Temp.Text = ControlMain.CascadePriInput2
                    End If
                    ' SingleSPCkBx2 was hidden at the start of this branch but keeps its Checked
                    ' state, so a checked hidden box still switches Loop2Temp.
                    If SingleSPCkBx2.Checked Then
                        Loop2Temp.Text = ControlMain.CascadeSecInput2
                    End If


                    ' Only loops 1 and 2 are copied. PV3 and PV4 keep their previous text for
                    ' channel 10.
                    PV1.Text = ControlMain.ZoneValue1.Text
                    PV2.Text = ControlMain.ZoneValue2.Text
                    Monitor1.Text = ControlMain.ZoneValue1.Text
                    ' Set after Loop1Temp was chosen from the toggled state above; moving this
                    ' earlier would change which name Loop1Temp shows.
                    If ControlMain.SingleSetpointEnabled1 = True Then
                        ' Setting Checked moves even an Indeterminate box to Checked or Unchecked.
                        ' The box therefore ends matching SingleSetpointEnabled1, and the toggle
                        ' above affected only the caption chosen before this line.
                        SingleSPCkBx1.Checked = True
                    Else
                        SingleSPCkBx1.Checked = False
                    End If
                End If

                ' Channel 20 offers only Auto and Manual: the Off buttons for loops 1 to 3 and the
                ' ramp and cooling controls are hidden. No mode register is read in this branch.
                If SetupInfoTemp.F4ChannelNumber = 20 Then
                    ' Channel 20 hides the same ramp controls as channel numbers 1 to 3 and also
                    ' the cooling power rows of all four loops.
                    RampActionCmboBx1.Visible = False
                    RampActionCmboBx2.Visible = False
                    RampActionCmboBx3.Visible = False
                    RampActionCmboBx4.Visible = False
                    RampLbl1.Visible = False
                    RampLbl2.Visible = False
                    RampLbl3.Visible = False
                    RampLbl4.Visible = False
                    RampScaleLbl1.Visible = False
                    RampScaleLbl2.Visible = False
                    RampRateLbl1.Visible = False
                    RampRateLbl2.Visible = False
                    RampScaleCmboBx1.Visible = False
                    RampScaleCmboBx2.Visible = False
                    RampRateBtn1.Visible = False
                    RampRateLbl1.Visible = False
                    RampRateBtn2.Visible = False
                    RampRateLbl2.Visible = False
                    CoolPower1.Visible = False
                    CoolPower2.Visible = False
                    CoolPower3.Visible = False
                    CoolPower4.Visible = False
                    CoolPwrLbl1.Visible = False
                    CoolPwrLbl2.Visible = False
                    CoolPwrLbl3.Visible = False
                    CoolPwrLbl4.Visible = False
                    ' Off buttons for loops 1 to 3 are hidden. Loop 4's mode controls are never
                    ' shown in this branch, so OffBtn4 is not touched.
                    Off1Btn.Visible = False
                    Off2Btn.Visible = False
                    OffBtn3.Visible = False

                    ' Value 0 shows one plain loop, 1 a single cascade, and 2 two plain loops.
                    ' Value 3 shows a plain loop with a cascade in group box 2 titled ZoneName3,
                    ' and 4 shows three plain loops. Any other value shows no loop.
                    Select Case SetupInfoTemp.MCT4Config
                        ' The cases compare MCT4Config with whole numbers, while the F4TConfig
                        ' cases compare with one-character strings.
                        Case 0
                            Auto1Btn.Visible = True
                            Manual1Btn.Visible = True
                            ControlModeLbl1.Visible = True
                            Cmode1Label.Visible = True
                            SingleSPCkBx1.Visible = False
                            MonitorLbl1.Visible = False
                            Monitor1.Visible = False
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = "Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                        ' Value 1 shows loop 1 as a cascade with its captions taken from
                        ' ControlMain's cascade inputs. It does not set ClosedLoopSP1 or the
                        ' monitor row visible, and it hides SingleSPCkBx1.
                        Case 1
                            Auto1Btn.Visible = True
                            Manual1Btn.Visible = True
                            ControlModeLbl1.Visible = True
                            Cmode1Label.Visible = True
                            MonitorLbl1.Text = ControlMain.CascadeSecInput1
                            Loop1Temp.Text = ControlMain.CascadePriInput1
                            SingleSPCkBx2.Visible = False
                            ControlGrpBx1.Visible = True
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            SingleSPCkBx1.Visible = False
                        ' Value 2 is the plain-loop pattern for loop 1 followed by the same for
                        ' loop 2, without Off buttons.
                        Case 2
                            Auto1Btn.Visible = True
                            Manual1Btn.Visible = True
                            ControlModeLbl1.Visible = True
                            Cmode1Label.Visible = True
                            SingleSPCkBx1.Visible = False
                            MonitorLbl1.Visible = False
                            Monitor1.Visible = False
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = "Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            Auto2Btn.Visible = True
                            Manual2Btn.Visible = True
                            ControlModeLbl2.Visible = True
                            Cmode2Label.Visible = True
                            Loop2Temp.Text = SetupInfoTemp.ZoneName2
                            ControlGrpBx2.Text = "Control Loop 2"
                            ClosedLoopSP2.Visible = True
                            ControlGrpBx2.Visible = True
                            ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                            SingleSPCkBx2.Visible = False
                            MonitorLbl2.Visible = False
                            Monitor2.Visible = False
                        ' SingleSPCkBx2 is hidden first and shown again further down, so for value
                        ' 3 it ends visible.
                        Case 3
                            Auto1Btn.Visible = True
                            Manual1Btn.Visible = True
                            ControlModeLbl1.Visible = True
                            Cmode1Label.Visible = True
                            SingleSPCkBx1.Visible = False
                            SingleSPCkBx2.Visible = False
                            MonitorLbl1.Visible = False
                            Monitor1.Visible = False
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = "Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            Auto2Btn.Visible = True
                            Manual2Btn.Visible = True
                            ControlModeLbl2.Visible = True
                            Cmode2Label.Visible = True
                            ' Loop 2 takes ZoneName3 for its caption and title, following the
                            ' cascade pattern of the F4TConfig codes A to C.
                            Loop2Temp.Text = SetupInfoTemp.ZoneName3
                            ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                            SingleSPCkBx2.Visible = True
                            ControlGrpBx2.Visible = True
                            ClosedLoopSP2.Visible = True
                            ' Only loop 2's monitor caption is set here. MonitorLbl1 and Monitor1
                            ' are hidden for loop 1 in this case.
                            MonitorLbl2.Text = SetupInfoTemp.CASInnerName2
                            ControlGrpBx2.Text = SetupInfoTemp.ZoneName3
                            Monitor2.Visible = True
                            MonitorLbl2.Visible = True
                        ' Value 4 adds a third loop in group box 3, titled ZoneName3. Loop3Temp is
                        ' not written and no Off button is shown for it.
                        Case 4
                            Auto1Btn.Visible = True
                            Manual1Btn.Visible = True
                            ControlModeLbl1.Visible = True
                            Cmode1Label.Visible = True
                            SingleSPCkBx1.Visible = False
                            SingleSPCkBx2.Visible = False
                            MonitorLbl1.Visible = False
                            Monitor1.Visible = False
                            Loop1Temp.Text = SetupInfoTemp.ZoneName1
                            ControlGrpBx1.Text = "Control Loop 1"
                            ControlGrpBx1.Visible = True
                            ClosedLoopSP1.Visible = True
                            ControlGrpBx1.Text = SetupInfoTemp.ZoneName1
                            Auto2Btn.Visible = True
                            Manual2Btn.Visible = True
                            ControlModeLbl2.Visible = True
                            Cmode2Label.Visible = True
                            Loop2Temp.Text = SetupInfoTemp.ZoneName2
                            ControlGrpBx2.Text = "Control Loop 2"
                            ClosedLoopSP2.Visible = True
                            ControlGrpBx2.Visible = True
                            ControlGrpBx2.Text = SetupInfoTemp.ZoneName2
                            SingleSPCkBx2.Visible = False
                            MonitorLbl2.Visible = False
                            Monitor2.Visible = False
                            Auto3Btn.Visible = True
                            Manual3Btn.Visible = True
                            ControlModeLbl3.Visible = True
                            CMode3Label.Visible = True
                            ControlGrpBx3.Visible = True
                            ControlGrpBx3.Text = SetupInfoTemp.ZoneName3
                    End Select

                End If

                    ' These run for every model once ControlMain is loaded. For channel numbers 1
                    ' to 3 and 20 no mode register is read, so the choice rests on whatever text
                    ' Cmode1Label and Cmode2Label already hold. For 0 and 10 they repeat the
                    ' decision made above.
                    If Cmode1Label.Text = "Manual" Then
                        ' Channel numbers that none of the four branches match, such as 5, also
                        ' reach this block with every group box hidden. For them, too, only the
                        ' existing label text decides the setpoints.
                        PowerSP1.Visible = True
                        ClosedLoopSP1.Visible = False
                    Else
                        PowerSP1.Visible = False
                        ClosedLoopSP1.Visible = True
                    End If
                    ' Only loops 1 and 2 are decided here. Loops 3 and 4 keep the choice made in
                    ' the channel 0 branch, or their designer state for any other channel number.
                    If Cmode2Label.Text = "Manual" Then
                        PowerSP2.Visible = True
                        ClosedLoopSP2.Visible = False
                    Else
                        PowerSP2.Visible = False
                        ClosedLoopSP2.Visible = True
                    End If
                    ' No assignment in this handler writes the exact text Cascade Loop 1, so this
                    ' matches only when a zone name or an earlier title holds that text.
                    If ControlGrpBx1.Text = "Cascade Loop 1" Then
                        MonitorLbl1.Text = ControlMain.CascadeSecInput1
                        Loop1Temp.Text = ControlMain.CascadePriInput1
                    End If
                    If SingleSPCkBx1.Checked Then
                        Loop1Temp.Text = ControlMain.CascadeSecInput1
                    End If

                    ' These copies run for every channel number once ControlMain is loaded,
                    ' including layouts that show no loop. PV1, PV2 and Monitor1 therefore always
                    ' receive ControlMain's zone values 1 and 2.
                    PV1.Text = ControlMain.ZoneValue1.Text
                    PV2.Text = ControlMain.ZoneValue2.Text
                    Monitor1.Text = ControlMain.ZoneValue1.Text


            End If

            ' Reached only when no exception left the handler early.
            IsLoaded = True
        Catch

        End Try

    End Sub


End Class
