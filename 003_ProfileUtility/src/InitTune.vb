''' <summary>
''' Decides which PID tuning panels the Tune form shows and how each is titled, using the controller
''' setup. It then reads one status register from the controller for each visible panel and enables
''' or disables that panel's heat and cool band controls to match. All panels are hidden first. One
''' of three branches, picked by F4ChannelNumber (above 9, below 4 but not 0, or exactly 0), shows
''' and titles panels. The status reads then use each panel's visibility and title text to pick the
''' register address, so the titles set in the first half steer which register is read in the
''' second. Each read queues a request on ComPort slot 0, calls UpdateOnce(0), and polls IsBusy(0)
''' for at most MainStartup.TimeoutCount passes; the ControlMain.CommError flag this sets is shared
''' by every later read.
''' </summary>
Public Class InitTune
    ''' <summary>
    ''' SetupInfoTemp supplies the configuration: channel number, config code, zone names and the
    ''' "YES" flags. ComPort carries the Modbus holding-register reads, Tune is the form whose
    ''' controls are changed, and ControlMain supplies register addresses, input titles and the
    ''' shared CommError flag.
    ''' </summary>
    Public Shared Sub Display(SetupInfoTemp As SetupInfo, ComPort As AxMBAXPLib.AxMbaxp, Tune As Tune, ControlMain As Main1)
        ' Read once and passed as the device address to every ReadHoldingRegisters call below.
        Dim NetworkAddr As Integer = SetupInfoTemp.NetworkAddr

        ' Every panel starts hidden, so panels left visible by an earlier call do not stay on when
        ' the new setup has fewer loops. The branches below only need to turn on what applies.
        ' Inner group boxes and panel titles are not reset here, so a title keeps its old text
        ' until a branch overwrites it.
        Tune.PIDGrpBx1.Visible = False
        Tune.PIDGrpBx2.Visible = False
        Tune.PIDGrpBx3.Visible = False
        Tune.PIDGrpBx4.Visible = False

        ' Outer PID boxes and cascade range boxes appear only when a cascade is selected for that
        ' loop. Otherwise they stay hidden from this reset.
        Tune.OuterPIDGrpBx1.Visible = False
        Tune.OuterPIDGrpBx2.Visible = False

        ' Loops 3 and 4 have no outer or cascade range boxes on the form, so only loops 1 and 2
        ' are reset here.
        Tune.CascadeRangeGrpBx1.Visible = False
        Tune.CascadeRangeGrpBx2.Visible = False

        '***********F4T Control Zone Loop**************
        If SetupInfoTemp.F4ChannelNumber > 9 Then
            ' Channel numbers above 9 show a zone only when its ZoneButton is "YES".
            ' ZoneLoopComboBox 0 means a plain loop and 1 means a cascade. The exact title
            ' "Control Loop 1" set here is what the panel 1 read later matches to choose
            ' ControlActionAddr1.
            If SetupInfoTemp.ZoneButton1 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox1 = 0 AndAlso SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                Tune.PIDGrpBx1.Visible = True
                Tune.PIDGrpBx1.Text = "Control Loop 1"
                Tune.OuterPIDGrpBx1.Visible = False
                Tune.InnerPIDGrpBx1.Text = ControlMain.PV1Title & " " & "PID Loop"
                ' The dead band button is relabelled in both cases, because the same button serves
                ' the single loop or the outer loop of a cascade.
                Tune.DeadBandBtn1.Text = "Dead Band"
            End If

            ' The title "Cascade Loop 1" neither equals "Control Loop 1" nor ends in " Control
            ' Loop", so the panel 1 read uses CascadeControlActionAddr1. The inner box title is
            ' not set in this case and keeps its earlier text.
            If SetupInfoTemp.ZoneButton1 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                Tune.PIDGrpBx1.Text = "Cascade Loop 1"
                Tune.OuterPIDGrpBx1.Visible = True
                Tune.OuterPIDGrpBx1.Text = ControlMain.CascadePriInput1 & " Outer PID Loop"
                Tune.PIDGrpBx1.Visible = True
                Tune.CascadeRangeGrpBx1.Visible = True
                ' In a cascade the dead band applies to the outer loop, hence "Outer Dead Band".
                Tune.DeadBandBtn1.Text = "Outer Dead Band"
            End If


            ' Same rule as zone 1. "Control Loop 2" makes the panel 2 read use ControlActionAddr2.
            If SetupInfoTemp.ZoneButton2 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox2 = 0 Then
                Tune.PIDGrpBx2.Text = "Control Loop 2"
                Tune.OuterPIDGrpBx2.Visible = False
                Tune.InnerPIDGrpBx2.Text = ControlMain.PV2Title & " " & "PID Loop"
                Tune.PIDGrpBx2.Visible = True
                Tune.DeadBandBtn2.Text = "Dead Band"
            End If
            ' The inner title comes from CascadeSecInput2, while the outer box title is not set
            ' here and keeps its earlier text. "Cascade Loop 2" sends the panel 2 read to
            ' CascadeControlActionAddr2.
            If SetupInfoTemp.ZoneButton2 = "YES" AndAlso SetupInfoTemp.ZoneLoopComboBox2 = 1 Then
                Tune.PIDGrpBx2.Text = "Cascade Loop 2"
                Tune.OuterPIDGrpBx2.Visible = True
                Tune.InnerPIDGrpBx2.Text = ControlMain.CascadeSecInput2 & " Inner PID Loop"
                Tune.PIDGrpBx2.Visible = True
                Tune.CascadeRangeGrpBx2.Visible = True
                Tune.DeadBandBtn2.Text = "Outer Dead Band"
            End If
        End If
        '**********************************************


        'Control Loops
        If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            '*************************************************************************Control Loop 1***************************************
            If SetupInfoTemp.ZoneLoopComboBox1 = 0 Then
                ' For channel numbers below 4 (other than 0), no ZoneButton gate applies, so loop
                ' 1 is shown whenever ZoneLoopComboBox1 is 0 or 1. Any other combo value leaves
                ' panel 1 hidden. Channel numbers 4 to 9 match none of the three branches, so
                ' every panel stays hidden and no register is read at all.
                Tune.PIDGrpBx1.Visible = True
                Tune.PIDGrpBx1.Text = "Control Loop 1"
                Tune.OuterPIDGrpBx1.Visible = False
                Tune.InnerPIDGrpBx1.Text = " " & "PID Loop"
            End If

            ' As in the channel above 9 branch, the title "Cascade Loop 1" routes the status read
            ' to the cascade address. Here the inner box gets a fixed "Inner PID Loop" title
            ' instead of an input name.
            If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
                Tune.PIDGrpBx1.Text = "Cascade Loop 1"
                Tune.OuterPIDGrpBx1.Visible = True
                Tune.InnerPIDGrpBx1.Text = "Inner PID Loop"
                Tune.PIDGrpBx1.Visible = True
                Tune.CascadeRangeGrpBx1.Visible = True
            End If

            ' In this branch loop 2 is offered only as a plain loop. If ZoneLoopComboBox2 is 1,
            ' panel 2 stays hidden and its status is not read.
            If SetupInfoTemp.ZoneLoopComboBox2 = 0 Then
                Tune.PIDGrpBx2.Text = "Control Loop 2"
                Tune.OuterPIDGrpBx2.Visible = False
                Tune.InnerPIDGrpBx2.Text = ControlMain.PV2Title & " " & "PID Loop"
                Tune.PIDGrpBx2.Visible = True
            End If

        End If

        'Control Loops
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' F4TConfig is a single character. "1" to "4" give that many plain control loops, and
            ' "6" to "C" give the cascade mixes named on each case. "5" and any other value fall
            ' to Case Else, which leaves every panel hidden. These titles are built from zone
            ' names. So they match the exact-text tests in the reads below only if a zone name
            ' happens to make them so, except that the loop 1 and loop 2 reads also accept a title
            ' ending in " Control Loop".
            Select Case SetupInfoTemp.F4TConfig
                ' Example: with ZoneName1 set to "Oven", the title becomes "Oven Control Loop".
                ' That ends in " Control Loop", so the panel 1 read uses ControlActionAddr1. When
                ' Loop1 is not "YES", panel 1 stays hidden even though the config names one loop.
                Case "1" '1 Control Loop

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                        Tune.OuterPIDGrpBx1.Visible = False
                        Tune.InnerPIDGrpBx1.Text = " " & "PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                    End If

                    ' Visual Basic cases never fall through, so this Exit Select, like the others
                    ' in this block, ends the case exactly as reaching the next Case would.
                    Exit Select

                Case "2" '2 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                        Tune.OuterPIDGrpBx1.Visible = False
                        Tune.InnerPIDGrpBx1.Text = " " & "PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = ControlMain.PV2Title & " " & "PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If

                    Exit Select

                ' Panels 3 and 4 have only a title and a visibility to set. The panel 3 read later
                ' tests the title with Contains("Control"), which "ZoneName3 Control Loop" passes.
                Case "3" '3 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                        Tune.OuterPIDGrpBx1.Visible = False
                        Tune.InnerPIDGrpBx1.Text = " " & "PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = ControlMain.PV2Title & " " & "PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If
                    Exit Select

                Case "4" '4 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " " & "Control Loop"
                        Tune.OuterPIDGrpBx1.Visible = False
                        Tune.InnerPIDGrpBx1.Text = " " & "PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = ControlMain.PV2Title & " " & "PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Tune.PIDGrpBx4.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                        Tune.PIDGrpBx4.Visible = True
                    End If

                    Exit Select

                '*************************Cascade configs*******************


                Case "6" '1 Cascade Loop

                    ' Panel 1 becomes a cascade titled from ZoneName1, with its inner box titled
                    ' from CASInnerName1. A title such as "Oven Cascade Loop" does not end in "
                    ' Control Loop", so the status read uses CascadeControlActionAddr1. The
                    ' repeated visibility assignments leave the same end state as single ones.
                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    Exit Select

                ' In every cascade configuration ("6" to "C"), ZoneName2 is never used. Here the
                ' plain loop on panel 2 takes its title and inner title from ZoneName3.
                Case "7" '1 Cascade Loop 1 Control Loop

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If
                    Exit Select

                ' Adds a plain loop on panel 3, titled from ZoneName4, to the cascade and plain
                ' loop of case "7".
                Case "8" '1 Cascade Loop 2 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If


                    Exit Select

                ' Same as case "8", plus a plain loop on panel 4 titled from ZoneName5. The panel
                ' 4 read always uses ControlActionAddr4, whatever the title.
                Case "9" '1 Cascade Loop 3 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                        Tune.OuterPIDGrpBx2.Visible = False
                        Tune.InnerPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Tune.PIDGrpBx4.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                        Tune.PIDGrpBx4.Visible = True
                    End If

                    Exit Select

                ' Both panels become cascades, titled from ZoneName1 and ZoneName3. Panel 2's
                ' inner title comes from ControlMain.CascadeSecInput2 rather than a setup name.
                ' "ZoneName3 Cascade Loop" sends the panel 2 read to CascadeControlActionAddr2.
                Case "A" '2 Cascade Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.OuterPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Outer PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.InnerPIDGrpBx2.Text = ControlMain.CascadeSecInput2 & " Inner PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                    End If


                    Exit Select

                ' Two cascades as in case "A", plus a plain loop on panel 3 titled from ZoneName5.
                Case "B" '2 Cascade Loops 1 Control Loop

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.OuterPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Outer PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.InnerPIDGrpBx2.Text = ControlMain.CascadeSecInput2 & " Inner PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If

                    Exit Select

                ' Two cascades as in case "A", plus plain loops on panel 3 (ZoneName5) and panel 4
                ' (ZoneName6).
                Case "C" '2 Cascade Loops 2 Control Loops

                    If SetupInfoTemp.Loop1 = "YES" Then
                        Tune.PIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Outer PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                        Tune.OuterPIDGrpBx1.Visible = True
                        Tune.InnerPIDGrpBx1.Text = SetupInfoTemp.CASInnerName1 & " Inner PID Loop"
                        Tune.PIDGrpBx1.Visible = True
                        Tune.CascadeRangeGrpBx1.Visible = True
                    End If

                    If SetupInfoTemp.Loop2 = "YES" Then
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.OuterPIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Outer PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                        Tune.PIDGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                        Tune.OuterPIDGrpBx2.Visible = True
                        Tune.InnerPIDGrpBx2.Text = ControlMain.CascadeSecInput2 & " Inner PID Loop"
                        Tune.PIDGrpBx2.Visible = True
                        Tune.CascadeRangeGrpBx2.Visible = True
                    End If

                    If SetupInfoTemp.Loop3 = "YES" Then
                        Tune.PIDGrpBx3.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                        Tune.PIDGrpBx3.Visible = True
                    End If

                    If SetupInfoTemp.Loop4 = "YES" Then
                        Tune.PIDGrpBx4.Text = SetupInfoTemp.ZoneName6 & " Control Loop"
                        Tune.PIDGrpBx4.Visible = True
                    End If

                    Exit Select

                ' With every panel hidden, none of the four status reads below runs, so the port
                ' is not touched on this path.
                Case Else

                    Exit Select

            End Select
        End If

SecondForm:
        ' Only visible panels are read, so enable states change only for them. The read asks slot
        ' 0 for one register at the chosen address. "Control Loop 1" or a title ending in "
        ' Control Loop" picks ControlActionAddr1, and any other title, such as "Cascade Loop 1",
        ' picks CascadeControlActionAddr1.
        If Tune.PIDGrpBx1.Visible = True Then
            If Tune.PIDGrpBx1.Text = "Control Loop 1" OrElse Tune.PIDGrpBx1.Text.EndsWith(" Control Loop", StringComparison.Ordinal) Then
                ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr1, 1, 500)
            Else
                ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.CascadeControlActionAddr1, 1, 500)
            End If

            ' After UpdateOnce(0), the loop polls IsBusy(0) with no delay and counts passes. If
            ' CommError is already set, the loop is skipped and so is the read after it.
            ComPort.UpdateOnce(0)
            Dim i As Integer = 0
            While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And Not ControlMain.CommError
                i += 1
                ' The message shows exactly once. For example, with TimeoutCount 1000, the pass
                ' that raises i from 999 to 1000 shows error 202 and sets CommError, and the next
                ' test of i < 1000 ends the loop. A TimeoutCount of 0 or less never enters the
                ' loop, so no error is raised even while busy.
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("202-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            Dim tmp1 As Short
            ' Slot 0 is read only when no communication error is set. Otherwise tmp1 stays 0,
            ' which matches no status below, so the Enabled states are left as they are.
            If Not ControlMain.CommError Then
                ' One register was requested, so index 0 of slot 0 holds the returned status
                ' value.
                tmp1 = ComPort.Register(0, 0)
            End If
            'STATUS
            '20-PID, 36-ON OFF, 62-Disabled, 13 -Auto Tune

            Select Case tmp1
                ' The status maps onto the controls like this: 62 turns both heat and cool off, 20
                ' leaves only cool on, 36 leaves only heat on, and 13 turns both on. In each case
                ' the inner and outer pairs get the same state, whether or not the outer box is
                ' visible. Any other value leaves the states as an earlier call set them.
                Case 62
                    Tune.HeatPBBtn1.Enabled = False
                    Tune.HeatPBLbl1.Enabled = False
                    Tune.CoolPBBtn1.Enabled = False
                    Tune.CoolPBLbl1.Enabled = False

                    Tune.OuterHeatPBBtn1.Enabled = False
                    Tune.OuterHeatPBLbl1.Enabled = False
                    Tune.OuterCoolPBBtn1.Enabled = False
                    Tune.OuterCoolPBLbl1.Enabled = False
                Case 20
                    Tune.HeatPBBtn1.Enabled = False
                    Tune.HeatPBLbl1.Enabled = False
                    Tune.CoolPBBtn1.Enabled = True
                    Tune.CoolPBLbl1.Enabled = True

                    Tune.OuterHeatPBBtn1.Enabled = False
                    Tune.OuterHeatPBLbl1.Enabled = False
                    Tune.OuterCoolPBBtn1.Enabled = True
                    Tune.OuterCoolPBLbl1.Enabled = True
                Case 36
                    Tune.HeatPBBtn1.Enabled = True
                    Tune.HeatPBLbl1.Enabled = True
                    Tune.CoolPBBtn1.Enabled = False
                    Tune.CoolPBLbl1.Enabled = False

                    Tune.OuterHeatPBBtn1.Enabled = True
                    Tune.OuterHeatPBLbl1.Enabled = True
                    Tune.OuterCoolPBBtn1.Enabled = False
                    Tune.OuterCoolPBLbl1.Enabled = False
                Case 13
                    Tune.HeatPBBtn1.Enabled = True
                    Tune.HeatPBLbl1.Enabled = True
                    Tune.CoolPBBtn1.Enabled = True
                    Tune.CoolPBLbl1.Enabled = True

                    Tune.OuterHeatPBBtn1.Enabled = True
                    Tune.OuterHeatPBLbl1.Enabled = True
                    Tune.OuterCoolPBBtn1.Enabled = True
                    Tune.OuterCoolPBLbl1.Enabled = True
            End Select

        End If
        If Tune.PIDGrpBx2.Visible = True Then
            ' Panel 2 reads ControlActionAddr2 when titled "Control Loop 2" or ending in " Control
            ' Loop", with or without Cascade1Used. Any other title reads CascadeControlActionAddr2.
            If Not ControlMain.Cascade1Used Then
                If Tune.PIDGrpBx2.Text = "Control Loop 2" OrElse Tune.PIDGrpBx2.Text.EndsWith(" Control Loop", StringComparison.Ordinal) Then
                    ' Without cascade 1, the title "Control Loop 2" or one ending in " Control
                    ' Loop" reads ControlActionAddr2. Any other title reads the cascade address
                    ' for loop 2.
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr2, 1, 500)
                Else
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.CascadeControlActionAddr2, 1, 500)
                End If
            Else
                If Tune.PIDGrpBx2.Text = "Control Loop 2" OrElse Tune.PIDGrpBx2.Text.EndsWith(" Control Loop", StringComparison.Ordinal) Then
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr2, 1, 500)
                Else
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.CascadeControlActionAddr2, 1, 500)
                End If
            End If


            ' The same bounded poll as panel 1, with error 203. If panel 1's read already set
            ' CommError, this loop and the read after it are skipped, so tmp2 stays 0 and panel
            ' 2's enables are left unchanged.
            ComPort.UpdateOnce(0)
            Dim i As Integer = 0
            While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And Not ControlMain.CommError
                i += 1
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("203-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            Dim tmp2 As Short
            If Not ControlMain.CommError Then
                ' As with panel 1, index 0 holds the single status value read for panel 2.
                tmp2 = ComPort.Register(0, 0)
            End If
            'STATUS
            '20-PID, 36-ON OFF, 62-Disabled, 13 -Auto Tune
            Select Case tmp2
                ' The same four-way status mapping as panel 1. Here the outer cool label is named
                ' OuterCoolLbl2, not OuterCoolPBLbl2.
                Case 62
                    Tune.HeatPBBtn2.Enabled = False
                    Tune.HeatPBLbl2.Enabled = False
                    Tune.CoolPBBtn2.Enabled = False
                    Tune.CoolPBLbl2.Enabled = False

                    Tune.OuterHeatPBBtn2.Enabled = False
                    Tune.OuterHeatPBLbl2.Enabled = False
                    Tune.OuterCoolPBBtn2.Enabled = False
                    Tune.OuterCoolLbl2.Enabled = False
                Case 20
                    Tune.HeatPBBtn2.Enabled = False
                    Tune.HeatPBLbl2.Enabled = False
                    Tune.CoolPBBtn2.Enabled = True
                    Tune.CoolPBLbl2.Enabled = True

                    Tune.OuterHeatPBBtn2.Enabled = False
                    Tune.OuterHeatPBLbl2.Enabled = False
                    Tune.OuterCoolPBBtn2.Enabled = True
                    Tune.OuterCoolLbl2.Enabled = True
                Case 36
                    Tune.HeatPBBtn2.Enabled = True
                    Tune.HeatPBLbl2.Enabled = True
                    Tune.CoolPBBtn2.Enabled = False
                    Tune.CoolPBLbl2.Enabled = False

                    Tune.OuterHeatPBBtn2.Enabled = True
                    Tune.OuterHeatPBLbl2.Enabled = True
                    Tune.OuterCoolPBBtn2.Enabled = False
                    Tune.OuterCoolLbl2.Enabled = False
                Case 13
                    Tune.HeatPBBtn2.Enabled = True
                    Tune.HeatPBLbl2.Enabled = True
                    Tune.CoolPBBtn2.Enabled = True
                    Tune.CoolPBLbl2.Enabled = True

                    Tune.OuterHeatPBBtn2.Enabled = True
                    Tune.OuterHeatPBLbl2.Enabled = True
                    Tune.OuterCoolPBBtn2.Enabled = True
                    Tune.OuterCoolLbl2.Enabled = True
            End Select

        End If

        ' Panel 3 has no outer controls, so its status drives only the inner heat and cool buttons
        ' and labels.
        If Tune.PIDGrpBx3.Visible = True Then
            If Not ControlMain.Cascade1Used Or Not ControlMain.Cascade2Used Then
                If Tune.PIDGrpBx3.Text.Contains("Control") Then
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr3, 1, 500)
                End If
            Else
                If Tune.PIDGrpBx4.Text.Contains("Control") Then
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr2, 1, 500)
                Else
                    ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.CascadeControlActionAddr2, 1, 500)
                End If

            End If
            ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr3, 1, 500)
            ' The same bounded poll as the panels above, with error 204 on timeout. Once CommError
            ' is set by any earlier read, this one is skipped too.
            ComPort.UpdateOnce(0)
            Dim i As Integer = 0
            While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And Not ControlMain.CommError
                i += 1
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("204-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            Dim tmp3 As Short
            If Not ControlMain.CommError Then
                ' CommError is only ever set, never cleared, in this method. Once a timeout
                ' happens, tmp3 and tmp4 stay 0 and their panels keep their old enable states.
                tmp3 = ComPort.Register(0, 0)
            End If
            'STATUS
            '20-PID, 36-ON OFF, 62-Disabled, 13 -Auto Tune
            Select Case tmp3
                ' The same status mapping as panels 1 and 2, applied to the inner heat and cool
                ' pairs only.
                Case 62
                    Tune.HeatPBBtn3.Enabled = False
                    Tune.HeatPBLbl3.Enabled = False
                    Tune.CoolPBBtn3.Enabled = False
                    Tune.CoolPBLbl3.Enabled = False
                Case 20
                    Tune.HeatPBBtn3.Enabled = False
                    Tune.HeatPBLbl3.Enabled = False
                    Tune.CoolPBBtn3.Enabled = True
                    Tune.CoolPBLbl3.Enabled = True
                Case 36
                    Tune.HeatPBBtn3.Enabled = True
                    Tune.HeatPBLbl3.Enabled = True
                    Tune.CoolPBBtn3.Enabled = False
                    Tune.CoolPBLbl3.Enabled = False
                Case 13
                    Tune.HeatPBBtn3.Enabled = True
                    Tune.HeatPBLbl3.Enabled = True
                    Tune.CoolPBBtn3.Enabled = True
                    Tune.CoolPBLbl3.Enabled = True
            End Select

        End If

        ' Panel 4 always reads ControlActionAddr4, whether it was shown by a plain config ("4") or
        ' by a cascade config ("9", "C").
        If Tune.PIDGrpBx4.Visible = True Then
            ComPort.ReadHoldingRegisters(0, NetworkAddr, ControlMain.ControlActionAddr4, 1, 500)

            ' The same bounded poll, with error 205 on timeout.
            ComPort.UpdateOnce(0)
            Dim i As Integer = 0
            While ComPort.IsBusy(0) And i < MainStartup.TimeoutCount And Not ControlMain.CommError
                i += 1
                If i = MainStartup.TimeoutCount Then
                    MessageBox.Show("205-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            Dim tmp4 As Short
            If Not ControlMain.CommError Then
                tmp4 = ComPort.Register(0, 0)
            End If

            ' The same status mapping as panel 3. A value other than 62, 20, 36 or 13, including
            ' the 0 left after a communication error, matches no case.
            Select Case tmp4
                Case 62
                    Tune.HeatPBBtn4.Enabled = False
                    Tune.HeatPBLbl4.Enabled = False
                    Tune.CoolPBBtn4.Enabled = False
                    Tune.CoolPBLbl4.Enabled = False
                    ' These Exit Select lines end the case exactly as reaching the next Case
                    ' would, since Visual Basic cases do not fall through.
                    Exit Select
                Case 20
                    Tune.HeatPBBtn4.Enabled = False
                    Tune.HeatPBLbl4.Enabled = False
                    Tune.CoolPBBtn4.Enabled = True
                    Tune.CoolPBLbl4.Enabled = True
                    Exit Select
                Case 36
                    Tune.HeatPBBtn4.Enabled = True
                    Tune.HeatPBLbl4.Enabled = True
                    Tune.CoolPBBtn4.Enabled = False
                    Tune.CoolPBLbl4.Enabled = False

                    Exit Select
                Case 13
                    Tune.HeatPBBtn4.Enabled = True
                    Tune.HeatPBLbl4.Enabled = True
                    Tune.CoolPBBtn4.Enabled = True
                    Tune.CoolPBLbl4.Enabled = True

                    Exit Select
            End Select

        End If


EndSubPoint:

    End Sub

End Class
