' Turns the state of the setup dialog into a SetupInfo record, using a one-character configuration
' code to decide how up to four loops map onto six zone slots. A cascaded loop fills two adjacent
' zone slots (loop indexes 4 and 5, or 6 and 7), while a plain loop fills one slot, with plain
' loops numbered from 0 in the order they appear. Most data moves from the dialog's controls into
' SetupInfoTemp. The loop units go into ControlMain first and then back into SetupInfoTemp, the PV
' numbers come from ControlMain, and ControlMain's cascade flags are finally taken from
' SetupInfoTemp. Any field a branch does not assign keeps whatever SetupInfoTemp already held,
' except the six zone loop indexes, which are reset on entry.
Partial Public Class SetupExit2

    ''' <summary>
    ''' Copies the setup dialog's choices into SetupInfoTemp according to the F4TConfig code. It
    ''' also writes back into the dialog (LPBtn texts forced to "NO" for loops a configuration
    ''' lacks), sets the cascade flags on Setup or SetupDialog, and sets the units and cascade flags
    ''' on ControlMain. The steps after the Select run for every configuration code.
    ''' </summary>
    Public Shared Sub Init(ByVal SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupDialog As Setup)

        ' Every zone loop index starts at 99, so any zone slot the chosen configuration leaves
        ' unused ends up marked 99; the branches overwrite only the slots they enable. For code
        ' "5", or for code "1" when LPBtn1 is not "YES", all six stay at 99.
        SetupInfoTemp.ZoneLoopComboBox1 = 99
        SetupInfoTemp.ZoneLoopComboBox2 = 99
        SetupInfoTemp.ZoneLoopComboBox3 = 99
        SetupInfoTemp.ZoneLoopComboBox4 = 99
        SetupInfoTemp.ZoneLoopComboBox5 = 99
        SetupInfoTemp.ZoneLoopComboBox6 = 99

        ' A code that matches no Case runs no branch and behaves like "0": zone buttons, loop
        ' flags and cascade flags keep the values they had before the call.
        Select Case SetupDialog.F4TConfig

            ' Nothing is assigned here, so only the 99 indexes and the steps after the Select
            ' change SetupInfoTemp.
            Case "0"

            Case "1"
                ' Each loop follows the same pattern: when its LPBtn text equals "YES", the loop
                ' and its zone slot are enabled and given a loop index; any other text, including
                ' an empty one, disables both.
                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 0
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                Else

                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.Loop1 = "NO"

                End If

                ' Zone buttons two to six are set to "NO" unconditionally, so this branch leaves
                ' at most one zone enabled. Loop2 to Loop4 are not written and keep their earlier
                ' values.
                SetupInfoTemp.ZoneButton2 = "NO"
                SetupInfoTemp.ZoneButton3 = "NO"
                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"
                ' Writing "NO" into the dialog's own buttons makes the loops this configuration
                ' lacks read as off the next time the dialog is consulted.
                SetupDialog.LPBtn2.Text = "NO"
                SetupDialog.LPBtn3.Text = "NO"
                SetupDialog.LPBtn4.Text = "NO"
                ' No cascade exists in this configuration, so both cascade flags are cleared on
                ' Setup and in SetupInfoTemp.
                Setup.Cascade1 = False
                SetupInfoTemp.CascadeUsed1 = False
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                ' The zone name is copied again outside the If, so ZoneName1 follows CntrlTxBx1
                ' even when loop 1 is disabled.
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text

            Case "2" ' Two 14k w/1out expansion
                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    ' Loop2 is set here as well, but the LPBtn2 test below assigns Loop2 on both
                    ' of its paths, so its final value depends only on LPBtn2.
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 0
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                Else

                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.Loop1 = "NO"

                End If

                ' Loop two maps one-to-one onto zone slot 2 with loop index 1. In codes "1" to
                ' "4", an enabled zone n always gets index n - 1.
                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 1
                    SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
                Else

                    SetupInfoTemp.ZoneButton2 = "NO"
                    SetupInfoTemp.Loop2 = "NO"

                End If

                SetupInfoTemp.ZoneButton3 = "NO"
                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"

                SetupDialog.LPBtn3.Text = "NO"
                SetupDialog.LPBtn4.Text = "NO"
                Setup.Cascade1 = False
                SetupInfoTemp.CascadeUsed1 = False
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
            Case "3" ' Three 14k w/2 out expansion

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    ' As in code "2", this early Loop3 value is replaced by the LPBtn3 test below.
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 0
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                Else

                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.Loop1 = "NO"

                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 1
                    SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
                Else

                    SetupInfoTemp.ZoneButton2 = "NO"
                    SetupInfoTemp.Loop2 = "NO"

                End If

                ' Example for code "3": LPBtn1 "YES", LPBtn2 "NO" and LPBtn3 "YES" give
                ' ZoneButton1 to 3 as "YES", "NO", "YES" and ZoneLoopComboBox1 to 6 as 0, 99, 2,
                ' 99, 99, 99.
                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 2
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx3.Text
                Else

                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.Loop3 = "NO"

                End If

                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"

                SetupDialog.LPBtn4.Text = "NO"
                Setup.Cascade1 = False
                SetupInfoTemp.CascadeUsed1 = False
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx3.Text
            Case "4" ' Four 14k w/3out expansion

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    ' This Loop4 value is replaced by the LPBtn4 test further down.
                    SetupInfoTemp.Loop4 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 0
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                Else

                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.Loop1 = "NO"
                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 1
                    SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
                Else

                    SetupInfoTemp.ZoneButton2 = "NO"
                    SetupInfoTemp.Loop2 = "NO"

                End If

                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 2
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx3.Text
                Else

                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.Loop3 = "NO"

                End If

                ' Code "4" is the only uncascaded case that reads all four loop buttons; zone
                ' slots 5 and 6 are never used here.
                If SetupDialog.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.Loop4 = "YES"
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 3
                    SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx4.Text
                Else

                    SetupInfoTemp.ZoneButton4 = "NO"
                    SetupInfoTemp.Loop4 = "NO"

                End If

                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"
                Setup.Cascade1 = False
                SetupInfoTemp.CascadeUsed1 = False
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx3.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx4.Text
            Case "5" ' Redudant configuration, no zones.

                ' No loop button is read and no Loop field or zone name is written, so every zone
                ' slot is off and every loop index stays 99.
                SetupInfoTemp.ZoneButton1 = "NO"
                SetupInfoTemp.ZoneButton2 = "NO"
                SetupInfoTemp.ZoneButton3 = "NO"
                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"

                Setup.Cascade1 = False
                SetupInfoTemp.CascadeUsed1 = False
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False


            Case "6" ' 1 14K Cascaded w- no exp

                ' From here on, loop 1 is cascaded. One enabled loop fills zone slots 1 and 2,
                ' taking the outer name from CntrlTxBx1 and the inner name from InnerTxBx1.
                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    ' In every code from "6" to "C", the first cascade's two slots get indexes 4
                    ' and 5, however the plain loops are numbered.
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ' ControlMain.Cascade1Used is set here, but it is reassigned from
                    ' SetupInfoTemp.CascadeUsed1 after the Select, which holds the same value, so
                    ' the end result is unchanged.
                    ControlMain.Cascade1Used = True
                Else

                    ' Disabling loop 1 clears both of its zone slots and the first cascade flags
                    ' together.
                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False

                End If

                ' Zone slots 3 to 6 are always off in this configuration.
                SetupInfoTemp.ZoneButton3 = "NO"
                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"

                SetupDialog.LPBtn2.Text = "NO"
                SetupDialog.LPBtn3.Text = "NO"
                SetupDialog.LPBtn4.Text = "NO"
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text


            Case "7" ' 1 14K cascaded wit 1 out exp.

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True

                Else

                    ' Disabling loop 1 here also forces LPBtn3 and LPBtn4 to "NO". When loop 1 is
                    ' enabled those two buttons are left as they are, and Loop3 and Loop4 are
                    ' written in neither case.
                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    SetupDialog.LPBtn3.Text = "NO"
                    SetupDialog.LPBtn4.Text = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False
                End If

                ' The second loop is not cascaded and lands in zone slot 3, because slots 1 and 2
                ' belong to the cascade; its loop index restarts at 0.
                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 0
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text

                Else
                    SetupInfoTemp.Loop2 = "NO"
                    SetupInfoTemp.ZoneButton3 = "NO"
                End If

                SetupInfoTemp.ZoneButton4 = "NO"
                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text

            Case "8" ' 1 14K cascaded THERE CAN BE 2,3,4,54,

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text

                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True

                Else

                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False
                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 0
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                Else
                    SetupInfoTemp.Loop2 = "NO"
                    SetupInfoTemp.ZoneButton3 = "NO"
                End If

                ' LPBtn4 is forced to "NO" before LPBtn3 is tested, so only loops one to three can
                ' be enabled in this configuration.
                SetupDialog.LPBtn4.Text = "NO"

                ' Example for code "8": LPBtn1 "YES", LPBtn2 "NO" and LPBtn3 "YES" give
                ' ZoneButton1 to 6 as "YES", "YES", "NO", "YES", "NO", "NO" and loop indexes 4, 5,
                ' 99, 1, 99, 99.
                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 1
                    SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx3.Text
                Else
                    SetupInfoTemp.Loop3 = "NO"
                    SetupInfoTemp.ZoneButton4 = "NO"
                End If

                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx3.Text
            Case "9" ' 1 14K cascaded THERE CAN BE 2,3,4,54,

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True

                Else

                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False

                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 0
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                Else
                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.Loop2 = "NO"
                End If

                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 1
                    SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx3.Text
                Else
                    SetupInfoTemp.Loop3 = "NO"
                    SetupInfoTemp.ZoneButton4 = "NO"
                End If

                ' Code "9" uses all four loops with one cascade, so the fourth loop takes zone
                ' slot 5 with index 2 and only slot 6 stays off.
                If SetupDialog.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.Loop4 = "YES"
                    SetupInfoTemp.ZoneButton5 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox5 = 2
                    SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx4.Text
                Else
                    SetupInfoTemp.Loop4 = "NO"
                    SetupInfoTemp.ZoneButton5 = "NO"
                End If

                SetupInfoTemp.ZoneButton6 = "NO"
                Setup.Cascade2 = False
                SetupInfoTemp.CascadeUsed2 = False
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.CntrlTxBx3.Text
                SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx4.Text

            Case "A"
                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True
                Else

                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False

                End If

                ' The second loop is also cascaded here. It fills zone slots 3 and 4 with indexes
                ' 6 and 7, takes its outer name from CntrlTxBx2 and its inner name from
                ' InnerTxBx2, and sets the second cascade flags.
                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 6
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 7
                    Setup.Cascade2 = True
                    SetupInfoTemp.CascadeUsed2 = True
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                    SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text

                Else

                    ' When loop 2 is off, both of its slots and the second cascade flags are
                    ' cleared together, which keeps CascadeUsed2 in step with ZoneButton3 and
                    ' ZoneButton4.
                    SetupInfoTemp.Loop2 = "NO"
                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.ZoneButton4 = "NO"
                    Setup.Cascade2 = False
                    SetupInfoTemp.CascadeUsed2 = False

                End If

                SetupInfoTemp.ZoneButton5 = "NO"
                SetupInfoTemp.ZoneButton6 = "NO"
                ' Only two loops exist in this configuration, so the remaining dialog buttons are
                ' switched off and zone slots 5 and 6 stay unused.
                SetupDialog.LPBtn3.Text = "NO"
                SetupDialog.LPBtn4.Text = "NO"
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text

            Case "B"

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    Setup.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True

                Else

                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    Setup.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False
                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 6
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 7
                    Setup.Cascade2 = True
                    SetupInfoTemp.CascadeUsed2 = True
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                    SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text
                Else

                    SetupInfoTemp.Loop2 = "NO"
                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.ZoneButton4 = "NO"
                    Setup.Cascade2 = False
                    SetupInfoTemp.CascadeUsed2 = False
                End If

                ' As in code "8", the fourth button is cleared before the third loop is read. The
                ' third loop then takes zone slot 5 with index 0, after both cascade pairs.
                SetupDialog.LPBtn4.Text = "NO"

                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton5 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox5 = 0
                    SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx3.Text

                Else

                    SetupInfoTemp.ZoneButton5 = "NO"
                    SetupInfoTemp.Loop3 = "NO"

                End If

                SetupInfoTemp.ZoneButton6 = "NO"
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text
                SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx3.Text


            Case "C"

                If SetupDialog.LPBtn1.Text = "YES" Then
                    SetupInfoTemp.Loop1 = "YES"
                    SetupInfoTemp.ZoneButton1 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox1 = 4
                    SetupInfoTemp.ZoneButton2 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox2 = 5
                    SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                    SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                    ' CASInnerName1 is assigned here, but it is overwritten from InnerTxBx1 after
                    ' the Select for every code, so this line does not change the result.
                    SetupInfoTemp.CASInnerName1 = SetupDialog.InnerTxBx1.Text
                    ' Unlike the other cascaded cases, this one sets the cascade flags through the
                    ' SetupDialog instance.
                    SetupDialog.Cascade1 = True
                    SetupInfoTemp.CascadeUsed1 = True
                    ControlMain.Cascade1Used = True

                Else

                    SetupInfoTemp.Loop1 = "NO"
                    SetupInfoTemp.ZoneButton1 = "NO"
                    SetupInfoTemp.ZoneButton2 = "NO"
                    SetupDialog.Cascade1 = False
                    SetupInfoTemp.CascadeUsed1 = False

                End If

                If SetupDialog.LPBtn2.Text = "YES" Then
                    SetupInfoTemp.Loop2 = "YES"
                    SetupInfoTemp.ZoneButton3 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox3 = 6
                    SetupInfoTemp.ZoneButton4 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox4 = 7
                    SetupDialog.Cascade2 = True
                    SetupInfoTemp.CascadeUsed2 = True
                    SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                    SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text
                    SetupInfoTemp.CASInnerName2 = SetupDialog.InnerTxBx2.Text

                Else

                    SetupInfoTemp.Loop2 = "NO"
                    SetupInfoTemp.ZoneButton3 = "NO"
                    SetupInfoTemp.ZoneButton4 = "NO"
                    SetupDialog.Cascade2 = False
                    SetupInfoTemp.CascadeUsed2 = False
                End If

                ' With loops one and two both cascaded, the plain third and fourth loops take zone
                ' slots 5 and 6 with indexes 0 and 1, so all six slots can be in use.
                If SetupDialog.LPBtn3.Text = "YES" Then
                    SetupInfoTemp.Loop3 = "YES"
                    SetupInfoTemp.ZoneButton5 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox5 = 0
                    SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx3.Text

                Else
                    SetupInfoTemp.Loop3 = "NO"
                    SetupInfoTemp.ZoneButton5 = "NO"
                    ' Unlike the other codes, this disabled path still copies the zone name; the
                    ' block after the If copies it again anyway.
                    SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx3.Text
                End If

                If SetupDialog.LPBtn4.Text = "YES" Then
                    SetupInfoTemp.Loop4 = "YES"
                    SetupInfoTemp.ZoneButton6 = "YES"
                    SetupInfoTemp.ZoneLoopComboBox6 = 1
                    SetupInfoTemp.ZoneName6 = SetupDialog.CntrlTxBx4.Text
                Else

                    SetupInfoTemp.Loop4 = "NO"
                    SetupInfoTemp.ZoneButton6 = "NO"
                    SetupInfoTemp.ZoneName6 = SetupDialog.CntrlTxBx4.Text
                End If

                ' All six names are recopied after the Ifs, so every zone name follows its text
                ' box no matter which loops are enabled.
                SetupInfoTemp.ZoneName1 = SetupDialog.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = SetupDialog.InnerTxBx1.Text
                SetupInfoTemp.ZoneName3 = SetupDialog.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName4 = SetupDialog.InnerTxBx2.Text
                SetupInfoTemp.ZoneName5 = SetupDialog.CntrlTxBx3.Text
                SetupInfoTemp.ZoneName6 = SetupDialog.CntrlTxBx4.Text

        End Select

        ' The inner names are copied whatever the code, so CASInnerName1 and CASInnerName2 hold
        ' the text-box contents even for codes without a cascade.
        SetupInfoTemp.CASInnerName1 = SetupDialog.InnerTxBx1.Text
        SetupInfoTemp.CASInnerName2 = SetupDialog.InnerTxBx2.Text

        '----------------------------------------------------------------------------------------------------------
        ' 7/30/2015 Setup loop unit labels for cascade labeling.
        '----------------------------------------------------------------------------------------------------------
        ControlMain.ProfileUnits1 = SetupDialog.CntrlUnitLbl1.Text
        ControlMain.ProfileUnits2 = SetupDialog.CntrlUnitLbl2.Text
        ControlMain.ProfileUnits3 = SetupDialog.CntrlUnitLbl3.Text
        ControlMain.ProfileUnits4 = SetupDialog.CntrlUnitLbl4.Text

        ' An empty unit label is replaced with a single space. Only the ProfileUnits fields get
        ' this treatment; Unit1 to Unit4 and LoopUnits1 to LoopUnits4 below read the labels
        ' directly and can be empty.
        If ControlMain.ProfileUnits1 = "" Then
            ControlMain.ProfileUnits1 = " "
        End If
        If ControlMain.ProfileUnits2 = "" Then
            ControlMain.ProfileUnits2 = " "
        End If
        If ControlMain.ProfileUnits3 = "" Then
            ControlMain.ProfileUnits3 = " "
        End If
        If ControlMain.ProfileUnits4 = "" Then
            ControlMain.ProfileUnits4 = " "
        End If
        '----------------------------------------------------------------------------------------------------------

        SetupInfoTemp.ProfileUnits1 = ControlMain.ProfileUnits1
        ' These copies run after the blank check, so an empty unit label arrives in SetupInfoTemp
        ' as a single space.
        SetupInfoTemp.ProfileUnits2 = ControlMain.ProfileUnits2
        SetupInfoTemp.ProfileUnits3 = ControlMain.ProfileUnits3
        SetupInfoTemp.ProfileUnits4 = ControlMain.ProfileUnits4

        ' The loop type is stored as the label text exactly as the dialog shows it.
        SetupInfoTemp.LoopType1 = SetupDialog.LoopLbl1.Text
        SetupInfoTemp.LoopType2 = SetupDialog.LoopLbl2.Text
        SetupInfoTemp.LoopType3 = SetupDialog.LoopLbl3.Text
        SetupInfoTemp.LoopType4 = SetupDialog.LoopLbl4.Text

        ' Unit and LoopUnits below both receive the raw unit label text, so each pair holds the
        ' same value.
        SetupInfoTemp.Unit1 = SetupDialog.CntrlUnitLbl1.Text
        SetupInfoTemp.Unit2 = SetupDialog.CntrlUnitLbl2.Text
        SetupInfoTemp.Unit3 = SetupDialog.CntrlUnitLbl3.Text
        SetupInfoTemp.Unit4 = SetupDialog.CntrlUnitLbl4.Text

        ' Limit use and slot numbers come from SetupDialog properties rather than controls. Only the
        ' names are read from text boxes.
        SetupInfoTemp.LimitButton1 = SetupDialog.LimitUsed1
        SetupInfoTemp.LimitButton2 = SetupDialog.LimitUsed2
        SetupInfoTemp.LimitSlotComboBox1 = SetupDialog.LimitSlotNum1
        SetupInfoTemp.LimitSlotComboBox2 = SetupDialog.LimitSlotNum2
        SetupInfoTemp.LimitName1 = SetupDialog.LimitTxBx1.Text
        SetupInfoTemp.LimitName2 = SetupDialog.LimitTxBx2.Text


        SetupInfoTemp.LoopUnits1 = SetupDialog.CntrlUnitLbl1.Text
        SetupInfoTemp.LoopUnits2 = SetupDialog.CntrlUnitLbl2.Text
        SetupInfoTemp.LoopUnits3 = SetupDialog.CntrlUnitLbl3.Text
        SetupInfoTemp.LoopUnits4 = SetupDialog.CntrlUnitLbl4.Text

        ' ControlMain's final cascade flags come from SetupInfoTemp. For code "0" or an unmatched
        ' code, they reflect whatever CascadeUsed1 and CascadeUsed2 held before the call.
        ControlMain.Cascade1Used = SetupInfoTemp.CascadeUsed1
        ControlMain.Cascade2Used = SetupInfoTemp.CascadeUsed2

        ' The checkbox states are stored as Boolean Checked values, unlike the "YES"/"NO" strings
        ' used for loops and zones.
        SetupInfoTemp.LP1CkBx = SetupDialog.LP1CkBx.Checked
        SetupInfoTemp.LP2CkBx = SetupDialog.LP2CkBx.Checked
        SetupInfoTemp.LP3CkBx = SetupDialog.LP3CkBx.Checked
        SetupInfoTemp.LP4CkBx = SetupDialog.LP4CkBx.Checked

        ' These values travel the other way: ControlMain supplies the PV numbers, and the dialog
        ' is not consulted.
        SetupInfoTemp.PV1Number = ControlMain.PV1Number
        SetupInfoTemp.PV2Number = ControlMain.PV2Number
        SetupInfoTemp.PV3Number = ControlMain.PV3Number
        SetupInfoTemp.PV4Number = ControlMain.PV4Number

        ' Digital input names are copied as entered, with no blank substitution.
        SetupInfoTemp.DigitalInTxBx1 = SetupDialog.DigitalInTxBx1.Text
        SetupInfoTemp.DigitalInTxBx2 = SetupDialog.DigitalInTxBx2.Text
        SetupInfoTemp.DigitalInTxBx3 = SetupDialog.DigitalInTxBx3.Text
        SetupInfoTemp.DigitalInTxBx4 = SetupDialog.DigitalInTxBx4.Text

    End Sub

End Class
