''' <summary>
''' Copies a stored SetupInfo record into one of four setup-editor forms: the general SetupEdit
''' form, F4SetupEdit, PMSetupEdit and MCT4SetupEdit. The class holds no state. Each shared routine
''' reads only from the record and writes into the form's controls, and does nothing while
''' GlobalVariables.Version is Nothing. All four routines share some conventions: a stored -1 scale
''' maps to a default combo item, the exact string "YES" drives button colour and visibility, and
''' booleans go to checkboxes. SetupInit also picks which stored zone name each loop row shows from
''' the loop types, and numbers a placeholder controller name from MainStartup's selected grid row.
''' </summary>
Public Class SetupEditInit
    ''' <summary>
    ''' Fills the general SetupEdit form: checkboxes, loop labels, scale combos, per-loop name
    ''' boxes, event and output captions, the manufacturer list, read-only flags, the slot grid and
    ''' limit names, then the numbered controller name. LoopType1 to LoopType4 must be non-null,
    ''' because the String.Contains calls below throw on Nothing.
    ''' </summary>
    Shared Sub SetupInit(SetupInfoTemp As SetupInfo, Setup1 As Profile.Utility.SetupEdit)
        ' When GlobalVariables.Version is Nothing the routine returns without touching the form,
        ' so every control keeps the value it already had.
        If GlobalVariables.Version IsNot Nothing Then
            Password.TextBox1.Text = ""
            ' The profile flag and the four loop flags are plain booleans, copied one-to-one onto
            ' their checkboxes.
            Setup1.ProfileCkBx.Checked = SetupInfoTemp.ProfileUsed
            Setup1.LP1CkBx.Checked = SetupInfoTemp.LP1CkBx
            Setup1.LP2CkBx.Checked = SetupInfoTemp.LP2CkBx
            Setup1.LP3CkBx.Checked = SetupInfoTemp.LP3CkBx
            Setup1.LP4CkBx.Checked = SetupInfoTemp.LP4CkBx
            ' Units and loop types are shown as label text only. The same LoopType strings are
            ' searched for "Control" and "Cascade" further down to decide which zone name each row
            ' shows.
            Setup1.CntrlUnitLbl1.Text = SetupInfoTemp.LoopUnits1
            Setup1.CntrlUnitLbl2.Text = SetupInfoTemp.LoopUnits2
            Setup1.CntrlUnitLbl3.Text = SetupInfoTemp.LoopUnits3
            Setup1.CntrlUnitLbl4.Text = SetupInfoTemp.LoopUnits4
            Setup1.LoopLbl1.Text = SetupInfoTemp.LoopType1
            Setup1.LoopLbl2.Text = SetupInfoTemp.LoopType2
            Setup1.LoopLbl3.Text = SetupInfoTemp.LoopType3
            Setup1.LoopLbl4.Text = SetupInfoTemp.LoopType4
            ' -1 marks a scale that has not been chosen and selects item 1. Any other value is
            ' used directly as the index, so it must lie within the combo's items or Windows Forms
            ' throws ArgumentOutOfRangeException. For example, InputScale 0 selects item 0 and -1
            ' selects item 1.
            If SetupInfoTemp.InputScale = -1 Then
                Setup1.InputScaleCmBx.SelectedIndex = 1
            Else
                Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            End If
            ' Uses the same -1 sentinel as the input scale, but here the default is item 2 of
            ' AnalogScaleCmBx.
            If SetupInfoTemp.AnalogScale = -1 Then
                Setup1.AnalogScaleCmBx.SelectedIndex = 2
            Else
                Setup1.AnalogScaleCmBx.SelectedIndex = SetupInfoTemp.AnalogScale
            End If

            ' Contains is case-sensitive, so "control" falls to the else branch. A control loop
            ' hides its inner-name box. Any other type fills the inner box from CASInnerName1 and
            ' leaves its Visible state as the form had it.
            If SetupInfoTemp.LoopType1.Contains("Control") Then
                Setup1.CntrlTxBx1.Text = SetupInfoTemp.ZoneName1
                Setup1.InnerTxBx1.Visible = False

            Else
                Setup1.CntrlTxBx1.Text = SetupInfoTemp.ZoneName1
                Setup1.InnerTxBx1.Text = SetupInfoTemp.CASInnerName1

            End If
            If SetupInfoTemp.LoopType2.Contains("Control") Then
                Setup1.CntrlTxBx2.Text = SetupInfoTemp.ZoneName2
                ' Behind a loop 1 cascade (ZoneName1 and ZoneName2), loop 2 is kept in ZoneName3.
                If SetupInfoTemp.LoopType1.Contains("Cascade") Then
                    Setup1.CntrlTxBx2.Text = SetupInfoTemp.ZoneName3
                End If
                Setup1.InnerTxBx2.Visible = False

            Else
                ' When loop 2 is not a control loop, its outer box reads ZoneName3 and its inner
                ' box CASInnerName2, whatever type loop 1 is.
                Setup1.CntrlTxBx2.Text = SetupInfoTemp.ZoneName3
                Setup1.InnerTxBx2.Text = SetupInfoTemp.CASInnerName2

            End If
            ' Loop 3's name index moves on by how many zone names loops 1 and 2 take. With three
            ' control loops, box 3 gets ZoneName3. A loop 1 control with a loop 2 cascade matches
            ' none of the three tests, and neither does a loop 3 that is not a control loop; in
            ' those cases CntrlTxBx3 keeps its current text. VB's And evaluates both Contains
            ' calls.
            If SetupInfoTemp.LoopType3.Contains("Control") Then
                If SetupInfoTemp.LoopType1.Contains("Control") And SetupInfoTemp.LoopType2.Contains("Control") Then
                    Setup1.CntrlTxBx3.Text = SetupInfoTemp.ZoneName3
                End If
                ' With loop 1 cascade and loop 2 control, the third box takes ZoneName4 instead of
                ' ZoneName3; with both loops cascade, it takes ZoneName5.
                If SetupInfoTemp.LoopType1.Contains("Cascade") And SetupInfoTemp.LoopType2.Contains("Control") Then
                    Setup1.CntrlTxBx3.Text = SetupInfoTemp.ZoneName4
                End If
                If SetupInfoTemp.LoopType1.Contains("Cascade") And SetupInfoTemp.LoopType2.Contains("Cascade") Then
                    Setup1.CntrlTxBx3.Text = SetupInfoTemp.ZoneName5
                End If

            End If
            ' Loop 4 tests the same three combinations, each one zone name further on. Worked
            ' example: loop 1 cascade uses ZoneName1 and ZoneName2, loop 2 cascade uses ZoneName3
            ' and ZoneName4, loop 3 takes ZoneName5, and loop 4 gets ZoneName6. If loop 4 is not a
            ' control loop, or loops 1 and 2 are control then cascade, CntrlTxBx4 is left
            ' unchanged.
            If SetupInfoTemp.LoopType4.Contains("Control") Then
                If SetupInfoTemp.LoopType1.Contains("Control") And SetupInfoTemp.LoopType2.Contains("Control") Then
                    Setup1.CntrlTxBx4.Text = SetupInfoTemp.ZoneName4
                End If
                If SetupInfoTemp.LoopType1.Contains("Cascade") And SetupInfoTemp.LoopType2.Contains("Control") Then
                    Setup1.CntrlTxBx4.Text = SetupInfoTemp.ZoneName5
                End If
                If SetupInfoTemp.LoopType1.Contains("Cascade") And SetupInfoTemp.LoopType2.Contains("Cascade") Then
                    Setup1.CntrlTxBx4.Text = SetupInfoTemp.ZoneName6
                End If
            End If

            ' The eight event captions and eight output-button captions copy across by matching
            ' number. Event text is not converted for line breaks here, unlike in PMSetupInit.
            Setup1.EventText1.Text = SetupInfoTemp.EventText1
            Setup1.EventText2.Text = SetupInfoTemp.EventText2
            Setup1.EventText3.Text = SetupInfoTemp.EventText3
            Setup1.EventText4.Text = SetupInfoTemp.EventText4
            Setup1.EventText5.Text = SetupInfoTemp.EventText5
            Setup1.EventText6.Text = SetupInfoTemp.EventText6
            Setup1.EventText7.Text = SetupInfoTemp.EventText7
            Setup1.EventText8.Text = SetupInfoTemp.EventText8
            Setup1.OutButton1.Text = SetupInfoTemp.OutButton1
            Setup1.OutButton2.Text = SetupInfoTemp.OutButton2
            Setup1.OutButton3.Text = SetupInfoTemp.OutButton3
            Setup1.OutButton4.Text = SetupInfoTemp.OutButton4
            Setup1.OutButton5.Text = SetupInfoTemp.OutButton5
            Setup1.OutButton6.Text = SetupInfoTemp.OutButton6
            Setup1.OutButton7.Text = SetupInfoTemp.OutButton7
            Setup1.OutButton8.Text = SetupInfoTemp.OutButton8
            ' The units for the two process values go into their own text boxes, separate from the
            ' per-loop unit labels filled above.
            Setup1.PV1UnitsTxBx.Text = SetupInfoTemp.Unit1
            Setup1.PV2UnitsTxBx.Text = SetupInfoTemp.Unit2
            ' ManufacturerType doubles as the ChamberLstBx index. It must be -1, which clears the
            ' selection, or a valid item index.
            Setup1.ChamberLstBx.SelectedIndex = SetupInfoTemp.ManufacturerType
            ' A nonzero type sets LastTypeFlag on the form. Type 0 clears the flag and switches on
            ' all six node flags of the record passed in. This happens after the list box has
            ' already been set from that record, so the list box is unaffected.
            If SetupInfoTemp.ManufacturerType <> 0 Then
                Setup1.LastTypeFlag = True
            Else
                Setup1.LastTypeFlag = False
                SetupInfoTemp.TuneNode = True
                SetupInfoTemp.RemoteControlNode = True
                SetupInfoTemp.Alarms14Node = True
                SetupInfoTemp.Alarms58Node = True
                SetupInfoTemp.ReportNode = True
                SetupInfoTemp.AnalogNode = True
            End If
            ' The eight read-only flags map one-to-one onto the form's eight ReadOnly checkboxes.
            Setup1.ReadOnly1.Checked = SetupInfoTemp.ReadOnly1
            Setup1.ReadOnly2.Checked = SetupInfoTemp.ReadOnly2
            Setup1.ReadOnly3.Checked = SetupInfoTemp.ReadOnly3
            Setup1.ReadOnly4.Checked = SetupInfoTemp.ReadOnly4
            Setup1.ReadOnly5.Checked = SetupInfoTemp.ReadOnly5
            Setup1.ReadOnly6.Checked = SetupInfoTemp.ReadOnly6
            Setup1.ReadOnly7.Checked = SetupInfoTemp.ReadOnly7
            Setup1.ReadOnly8.Checked = SetupInfoTemp.ReadOnly8

            ' The slot section is a grid addressed by a two-digit suffix, running from 11 to 64:
            ' the first digit is the group (1 to 6) and the second is the slot (1 to 4). Each slot
            ' copies an enabled checkbox, a name and a units text, and every suffix reads from the
            ' record field of the same suffix.
            Setup1.SlotCkBx11.Checked = SetupInfoTemp.SlotCkBx11
            Setup1.SlotTxBx11.Text = SetupInfoTemp.SlotTxBx11
            Setup1.Units11.Text = SetupInfoTemp.Units11
            Setup1.SlotCkBx12.Checked = SetupInfoTemp.SlotCkBx12
            Setup1.SlotTxBx12.Text = SetupInfoTemp.SlotTxBx12
            Setup1.Units12.Text = SetupInfoTemp.Units12
            Setup1.SlotCkBx13.Checked = SetupInfoTemp.SlotCkBx13
            Setup1.SlotTxBx13.Text = SetupInfoTemp.SlotTxBx13
            Setup1.Units13.Text = SetupInfoTemp.Units13
            Setup1.SlotCkBx14.Checked = SetupInfoTemp.SlotCkBx14
            Setup1.SlotTxBx14.Text = SetupInfoTemp.SlotTxBx14
            Setup1.Units14.Text = SetupInfoTemp.Units14

            Setup1.SlotCkBx21.Checked = SetupInfoTemp.SlotCkBx21
            Setup1.SlotTxBx21.Text = SetupInfoTemp.SlotTxBx21
            Setup1.Units21.Text = SetupInfoTemp.Units21
            Setup1.SlotCkBx22.Checked = SetupInfoTemp.SlotCkBx22
            Setup1.SlotTxBx22.Text = SetupInfoTemp.SlotTxBx22
            Setup1.Units22.Text = SetupInfoTemp.Units22
            Setup1.SlotCkBx23.Checked = SetupInfoTemp.SlotCkBx23
            Setup1.SlotTxBx23.Text = SetupInfoTemp.SlotTxBx23
            Setup1.Units23.Text = SetupInfoTemp.Units23
            Setup1.SlotCkBx24.Checked = SetupInfoTemp.SlotCkBx24
            Setup1.SlotTxBx24.Text = SetupInfoTemp.SlotTxBx24
            Setup1.Units24.Text = SetupInfoTemp.Units24

            Setup1.SlotCkBx31.Checked = SetupInfoTemp.SlotCkBx31
            Setup1.SlotTxBx31.Text = SetupInfoTemp.SlotTxBx31
            Setup1.Units31.Text = SetupInfoTemp.Units31
            Setup1.SlotCkBx32.Checked = SetupInfoTemp.SlotCkBx32
            Setup1.SlotTxBx32.Text = SetupInfoTemp.SlotTxBx32
            Setup1.Units32.Text = SetupInfoTemp.Units32
            Setup1.SlotCkBx33.Checked = SetupInfoTemp.SlotCkBx33
            Setup1.SlotTxBx33.Text = SetupInfoTemp.SlotTxBx33
            Setup1.Units33.Text = SetupInfoTemp.Units33
            Setup1.SlotCkBx34.Checked = SetupInfoTemp.SlotCkBx34
            Setup1.SlotTxBx34.Text = SetupInfoTemp.SlotTxBx34
            Setup1.Units34.Text = SetupInfoTemp.Units34

            Setup1.SlotCkBx41.Checked = SetupInfoTemp.SlotCkBx41
            Setup1.SlotTxBx41.Text = SetupInfoTemp.SlotTxBx41
            Setup1.Units41.Text = SetupInfoTemp.Units41
            Setup1.SlotCkBx42.Checked = SetupInfoTemp.SlotCkBx42
            Setup1.SlotTxBx42.Text = SetupInfoTemp.SlotTxBx42
            Setup1.Units42.Text = SetupInfoTemp.Units42
            Setup1.SlotCkBx43.Checked = SetupInfoTemp.SlotCkBx43
            Setup1.SlotTxBx43.Text = SetupInfoTemp.SlotTxBx43
            Setup1.Units43.Text = SetupInfoTemp.Units43
            Setup1.SlotCkBx44.Checked = SetupInfoTemp.SlotCkBx44
            Setup1.SlotTxBx44.Text = SetupInfoTemp.SlotTxBx44
            Setup1.Units44.Text = SetupInfoTemp.Units44

            Setup1.SlotCkBx51.Checked = SetupInfoTemp.SlotCkBx51
            Setup1.SlotTxBx51.Text = SetupInfoTemp.SlotTxBx51
            Setup1.Units51.Text = SetupInfoTemp.Units51
            Setup1.SlotCkBx52.Checked = SetupInfoTemp.SlotCkBx52
            Setup1.SlotTxBx52.Text = SetupInfoTemp.SlotTxBx52
            Setup1.Units52.Text = SetupInfoTemp.Units52
            Setup1.SlotCkBx53.Checked = SetupInfoTemp.SlotCkBx53
            Setup1.SlotTxBx53.Text = SetupInfoTemp.SlotTxBx53
            Setup1.Units53.Text = SetupInfoTemp.Units53
            Setup1.SlotCkBx54.Checked = SetupInfoTemp.SlotCkBx54
            Setup1.SlotTxBx54.Text = SetupInfoTemp.SlotTxBx54
            Setup1.Units54.Text = SetupInfoTemp.Units54

            Setup1.SlotCkBx61.Checked = SetupInfoTemp.SlotCkBx61
            Setup1.SlotTxBx61.Text = SetupInfoTemp.SlotTxBx61
            Setup1.Units61.Text = SetupInfoTemp.Units61
            Setup1.SlotCkBx62.Checked = SetupInfoTemp.SlotCkBx62
            Setup1.SlotTxBx62.Text = SetupInfoTemp.SlotTxBx62
            Setup1.Units62.Text = SetupInfoTemp.Units62
            Setup1.SlotCkBx63.Checked = SetupInfoTemp.SlotCkBx63
            Setup1.SlotTxBx63.Text = SetupInfoTemp.SlotTxBx63
            Setup1.Units63.Text = SetupInfoTemp.Units63
            Setup1.SlotCkBx64.Checked = SetupInfoTemp.SlotCkBx64
            Setup1.SlotTxBx64.Text = SetupInfoTemp.SlotTxBx64
            Setup1.Units64.Text = SetupInfoTemp.Units64

            ' Only two limit names are kept, and they fill the two limit text boxes.
            Setup1.LimitTxBx1.Text = SetupInfoTemp.LimitName1
            Setup1.LimitTxBx2.Text = SetupInfoTemp.LimitName2

            ' Alpha is the 1-based number of MainStartup.DataGridView1's current row; for example,
            ' row index 4 gives Alpha 5. A current row must exist, since reading Index through a
            ' Nothing CurrentRow throws.
            Dim Alpha As Int16 = MainStartup.DataGridView1.CurrentRow.Index + 1
            ' A case rewrites the name box only while it holds the exact placeholder "F4T Name",
            ' so a name the user has typed is left alone. Only case 3 also numbers the "PM Name"
            ' placeholder. Example: with Alpha 7 and text "F4T Name", the box becomes "F4T Name
            ' 7".
            Select Case Alpha
                Case 1
                    SetupInfoTemp = MainStartup.SetupInfo1
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 1"
                Case 2
                    SetupInfoTemp = MainStartup.SetupInfo2
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 2"
                Case 3
                    SetupInfoTemp = MainStartup.SetupInfo3
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then
                        Setup1.F4TNameTxtBx.Text = "F4T Name 3"
                    ElseIf Setup1.F4TNameTxtBx.Text = "PM Name" Then
                        Setup1.F4TNameTxtBx.Text = "PM Name 3"
                    End If
                Case 4
                    SetupInfoTemp = MainStartup.SetupInfo4
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 4"
                Case 5
                    SetupInfoTemp = MainStartup.SetupInfo5
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 5"
                Case 6
                    SetupInfoTemp = MainStartup.SetupInfo6
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 6"
                Case 7
                    SetupInfoTemp = MainStartup.SetupInfo7
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 7"
                Case 8
                    SetupInfoTemp = MainStartup.SetupInfo8
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 8"
                Case 9
                    SetupInfoTemp = MainStartup.SetupInfo9
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 9"
                Case 10
                    SetupInfoTemp = MainStartup.SetupInfo10
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 10"
                Case 11
                    SetupInfoTemp = MainStartup.SetupInfo11
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 11"
                Case 12
                    SetupInfoTemp = MainStartup.SetupInfo12
                    If Setup1.F4TNameTxtBx.Text = "F4T Name 12" Then
                    End If
                Case 13
                    SetupInfoTemp = MainStartup.SetupInfo13
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 13"
                Case 14
                    SetupInfoTemp = MainStartup.SetupInfo14
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 14"
                Case 15
                    SetupInfoTemp = MainStartup.SetupInfo15
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 15"
                Case 16
                    SetupInfoTemp = MainStartup.SetupInfo16
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 16"
                Case 17
                    SetupInfoTemp = MainStartup.SetupInfo17
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 17"
                Case 18
                    SetupInfoTemp = MainStartup.SetupInfo1
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 18"
                Case 19
                    SetupInfoTemp = MainStartup.SetupInfo1
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 19"
                Case 20
                    SetupInfoTemp = MainStartup.SetupInfo20
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 20"
                Case 21
                    SetupInfoTemp = MainStartup.SetupInfo21
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 21"
                Case 22
                    SetupInfoTemp = MainStartup.SetupInfo22
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 22"
                Case 23
                    SetupInfoTemp = MainStartup.SetupInfo23
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 23"
                Case 24
                    SetupInfoTemp = MainStartup.SetupInfo24
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 24"
                Case 25
                    SetupInfoTemp = MainStartup.SetupInfo25
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 25"
                Case 26
                    SetupInfoTemp = MainStartup.SetupInfo26
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 26"
                Case 27
                    SetupInfoTemp = MainStartup.SetupInfo27
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 27"
                Case 28
                    SetupInfoTemp = MainStartup.SetupInfo28
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 28"
                Case 29
                    SetupInfoTemp = MainStartup.SetupInfo29
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 29"
                Case 30
                    SetupInfoTemp = MainStartup.SetupInfo30
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 30"
                Case 31
                    SetupInfoTemp = MainStartup.SetupInfo31
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 31"
                Case 32
                    SetupInfoTemp = MainStartup.SetupInfo32
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 32"
                Case 33
                    SetupInfoTemp = MainStartup.SetupInfo33
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 33"
                Case 34
                    SetupInfoTemp = MainStartup.SetupInfo34
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 34"
                Case 35
                    SetupInfoTemp = MainStartup.SetupInfo35
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 35"
                Case 36
                    SetupInfoTemp = MainStartup.SetupInfo36
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 36"
                Case 37
                    SetupInfoTemp = MainStartup.SetupInfo37
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 37"
                Case 38
                    SetupInfoTemp = MainStartup.SetupInfo38
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 38"
                Case 39
                    SetupInfoTemp = MainStartup.SetupInfo3
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 39"
                Case 40
                    SetupInfoTemp = MainStartup.SetupInfo40
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 40"
                Case 41
                    SetupInfoTemp = MainStartup.SetupInfo41
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 41"
                Case 42
                    SetupInfoTemp = MainStartup.SetupInfo42
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 42"
                Case 43
                    SetupInfoTemp = MainStartup.SetupInfo43
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 43"
                Case 44
                    SetupInfoTemp = MainStartup.SetupInfo44
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 44"
                Case 45
                    SetupInfoTemp = MainStartup.SetupInfo45
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 45"
                Case 46
                    SetupInfoTemp = MainStartup.SetupInfo46
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 46"
                Case 47
                    SetupInfoTemp = MainStartup.SetupInfo47
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 47"
                Case 48
                    SetupInfoTemp = MainStartup.SetupInfo48
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 48"
                Case 49
                    SetupInfoTemp = MainStartup.SetupInfo49
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 49"
                Case 50
                    SetupInfoTemp = MainStartup.SetupInfo50
                    If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name 50"
            End Select
            ' These fallbacks number whatever the cases left as a bare placeholder. That covers
            ' rows outside 1 to 50, row 12 (whose case makes no change) and "PM Name" on any row
            ' but 3. Once a case has renamed the text, it no longer equals the placeholder, so no
            ' number is appended twice. Example: row 12 with "F4T Name" becomes "F4T Name 12"
            ' here.
            If Setup1.F4TNameTxtBx.Text = "F4T Name" Then Setup1.F4TNameTxtBx.Text = "F4T Name " & Alpha.ToString
            If Setup1.F4TNameTxtBx.Text = "PM Name" Then Setup1.F4TNameTxtBx.Text = "PM Name " & Alpha.ToString
        End If
    End Sub


    ''' <summary>
    ''' Fills F4SetupEdit for a three-zone layout: name, sensor buttons, loop combos and units per
    ''' zone, input scale, eight events and outputs, two alarms, eight read-only flags and four
    ''' digital inputs. Like the other routines, it is skipped entirely while
    ''' GlobalVariables.Version is Nothing.
    ''' </summary>
    Shared Sub F4SetupInit(SetupInfoTemp As SetupInfo, Setup1 As F4SetupEdit)
        If GlobalVariables.Version IsNot Nothing Then
            Setup1.F4NameTxtBx.Text = SetupInfoTemp.F4tName
            ' Only the exact string "YES" counts as a present sensor. It makes the caption dark
            ' green and shows the zone's loop combo and units box. Any other value, including
            ' "yes" or Nothing, gives a black "NO" and hides both. The back colour is Gainsboro
            ' either way.
            If SetupInfoTemp.ZoneButton1 = "YES" Then
                Setup1.SensorPresentBtn1.ForeColor = Color.DarkGreen
                Setup1.SensorPresentBtn1.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn1.Text = "YES"
                Setup1.LoopCmboBx1.Visible = True
                Setup1.UnitsTxBx1.Visible = True
            Else
                Setup1.SensorPresentBtn1.ForeColor = Color.Black
                Setup1.SensorPresentBtn1.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn1.Text = "NO"
                Setup1.LoopCmboBx1.Visible = False
                Setup1.UnitsTxBx1.Visible = False
            End If
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                Setup1.SensorPresentBtn2.ForeColor = Color.DarkGreen
                Setup1.SensorPresentBtn2.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn2.Text = "YES"
                Setup1.LoopCmboBx2.Visible = True
                Setup1.UnitsTxBx2.Visible = True
            Else
                Setup1.SensorPresentBtn2.ForeColor = Color.Black
                Setup1.SensorPresentBtn2.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn2.Text = "NO"
                Setup1.LoopCmboBx2.Visible = False
                Setup1.UnitsTxBx2.Visible = False
            End If
            If SetupInfoTemp.ZoneButton3 = "YES" Then
                Setup1.SensorPresentBtn3.ForeColor = Color.DarkGreen
                Setup1.SensorPresentBtn3.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn3.Text = "YES"
                Setup1.LoopCmboBx3.Visible = True
                Setup1.UnitsTxBx3.Visible = True
            Else
                Setup1.SensorPresentBtn3.ForeColor = Color.Black
                Setup1.SensorPresentBtn3.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn3.Text = "NO"
                Setup1.LoopCmboBx3.Visible = False
                Setup1.UnitsTxBx3.Visible = False
            End If

            ' Assigning -1 to SelectedIndex only clears the combo. The sentinel check further down
            ' then replaces it with item 1, so that later check decides the final selection.
            Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            Setup1.NameTxBx1.Text = SetupInfoTemp.ZoneName1
            Setup1.NameTxBx2.Text = SetupInfoTemp.ZoneName2
            Setup1.NameTxBx3.Text = SetupInfoTemp.ZoneName3
            ' These lines overwrite the "YES"/"NO" captions set above with the stored strings
            ' themselves. The caption therefore shows the raw value, while the colour and
            ' visibility still follow the exact "YES" test.
            Setup1.SensorPresentBtn1.Text = SetupInfoTemp.ZoneButton1
            Setup1.SensorPresentBtn2.Text = SetupInfoTemp.ZoneButton2
            Setup1.SensorPresentBtn3.Text = SetupInfoTemp.ZoneButton3
            ' ZoneLoopComboBox values are used directly as combo indexes. They must be -1 or
            ' within range, and they are applied even when the combo was hidden above.
            Setup1.LoopCmboBx1.SelectedIndex = SetupInfoTemp.ZoneLoopComboBox1
            Setup1.LoopCmboBx2.SelectedIndex = SetupInfoTemp.ZoneLoopComboBox2
            Setup1.LoopCmboBx3.SelectedIndex = SetupInfoTemp.ZoneLoopComboBox3
            Setup1.EventText1.Text = SetupInfoTemp.EventText1
            Setup1.EventText2.Text = SetupInfoTemp.EventText2
            Setup1.EventText3.Text = SetupInfoTemp.EventText3
            Setup1.EventText4.Text = SetupInfoTemp.EventText4
            Setup1.EventText5.Text = SetupInfoTemp.EventText5
            Setup1.EventText6.Text = SetupInfoTemp.EventText6
            Setup1.EventText7.Text = SetupInfoTemp.EventText7
            Setup1.EventText8.Text = SetupInfoTemp.EventText8
            Setup1.OutButton1.Text = SetupInfoTemp.OutButton1
            Setup1.OutButton2.Text = SetupInfoTemp.OutButton2
            Setup1.OutButton3.Text = SetupInfoTemp.OutButton3
            Setup1.OutButton4.Text = SetupInfoTemp.OutButton4
            Setup1.OutButton5.Text = SetupInfoTemp.OutButton5
            Setup1.OutButton6.Text = SetupInfoTemp.OutButton6
            Setup1.OutButton7.Text = SetupInfoTemp.OutButton7
            Setup1.OutButton8.Text = SetupInfoTemp.OutButton8

            ' Windows Forms text boxes break lines only on CRLF, so each bare LF in the stored
            ' alarm text is widened; for example, "Over\nTemp" shows on two lines. The Replace
            ' call needs non-null alarm text.
            Setup1.AlarmText1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, vbCrLf)
            Setup1.AlarmText2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, vbCrLf)
            Setup1.AlarmButton1.Text = SetupInfoTemp.AlarmButton1
            Setup1.AlarmButton2.Text = SetupInfoTemp.AlarmButton2
            Setup1.UnitsTxBx1.Text = SetupInfoTemp.Unit1
            Setup1.UnitsTxBx2.Text = SetupInfoTemp.Unit2
            Setup1.UnitsTxBx3.Text = SetupInfoTemp.Unit3
            ' -1 selects item 1, the same default as in SetupInit. Any other value re-applies the
            ' index already set above.
            If SetupInfoTemp.InputScale = -1 Then
                Setup1.InputScaleCmBx.SelectedIndex = 1
            Else
                Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            End If
            Setup1.ReadOnly1.Checked = SetupInfoTemp.ReadOnly1
            Setup1.ReadOnly2.Checked = SetupInfoTemp.ReadOnly2
            Setup1.ReadOnly3.Checked = SetupInfoTemp.ReadOnly3
            Setup1.ReadOnly4.Checked = SetupInfoTemp.ReadOnly4
            Setup1.ReadOnly5.Checked = SetupInfoTemp.ReadOnly5
            Setup1.ReadOnly6.Checked = SetupInfoTemp.ReadOnly6
            Setup1.ReadOnly7.Checked = SetupInfoTemp.ReadOnly7
            Setup1.ReadOnly8.Checked = SetupInfoTemp.ReadOnly8

            ' The four digital-input names are copied before their used flags, which follow below.
            Setup1.DigitalInTxBx1.Text = SetupInfoTemp.DigitalInTxBx1
            Setup1.DigitalInTxBx2.Text = SetupInfoTemp.DigitalInTxBx2
            Setup1.DigitalInTxBx3.Text = SetupInfoTemp.DigitalInTxBx3
            Setup1.DigitalInTxBx4.Text = SetupInfoTemp.DigitalInTxBx4

            ' Each boolean digital-input flag is shown as the button caption "Used" when True and
            ' "Not Used" when False.
            If SetupInfoTemp.DigitalInUsed1 = True Then
                Setup1.DigitalInBtn1.Text = "Used"
            Else
                Setup1.DigitalInBtn1.Text = "Not Used"
            End If
            If SetupInfoTemp.DigitalInUsed2 = True Then
                Setup1.DigitalInBtn2.Text = "Used"
            Else
                Setup1.DigitalInBtn2.Text = "Not Used"
            End If
            If SetupInfoTemp.DigitalInUsed3 = True Then
                Setup1.DigitalInBtn3.Text = "Used"
            Else
                Setup1.DigitalInBtn3.Text = "Not Used"
            End If
            If SetupInfoTemp.DigitalInUsed4 = True Then
                Setup1.DigitalInBtn4.Text = "Used"
            Else
                Setup1.DigitalInBtn4.Text = "Not Used"
            End If
        End If
    End Sub



    ''' <summary>
    ''' Fills PMSetupEdit for a two-zone layout: name, profile flag, sensor buttons and loops,
    ''' scale, names and units, two events and outputs, four alarms, one limit button and two
    ''' read-only flags. Unlike F4SetupInit, the sensor state toggles only the loop combo, not the
    ''' units box.
    ''' </summary>
    Shared Sub PMSetupInit(SetupInfoTemp As SetupInfo, Setup1 As PMSetupEdit)
        If GlobalVariables.Version IsNot Nothing Then
            Setup1.PMNameTxtBx.Text = SetupInfoTemp.F4tName
            Setup1.ProfileCkBx.Checked = SetupInfoTemp.ProfileUsed
            ' Uses the same exact-"YES" rule as F4SetupInit: dark green "YES" shows the loop
            ' combo, and anything else gives a black "NO" and hides it.
            If SetupInfoTemp.ZoneButton1 = "YES" Then
                Setup1.SensorPresentBtn1.ForeColor = Color.DarkGreen
                Setup1.SensorPresentBtn1.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn1.Text = "YES"
                Setup1.LoopCmboBx1.Visible = True
            Else
                Setup1.SensorPresentBtn1.ForeColor = Color.Black
                Setup1.SensorPresentBtn1.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn1.Text = "NO"
                Setup1.LoopCmboBx1.Visible = False
            End If
            If SetupInfoTemp.ZoneButton2 = "YES" Then
                Setup1.SensorPresentBtn2.ForeColor = Color.DarkGreen
                Setup1.SensorPresentBtn2.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn2.Text = "YES"
                Setup1.LoopCmboBx2.Visible = True
            Else
                Setup1.SensorPresentBtn2.ForeColor = Color.Black
                Setup1.SensorPresentBtn2.BackColor = Color.Gainsboro
                Setup1.SensorPresentBtn2.Text = "NO"
                Setup1.LoopCmboBx2.Visible = False
            End If

            ' Here the sentinel is checked before anything else sets the combo, so -1 goes
            ' straight to item 1. Other values must be valid indexes.
            If SetupInfoTemp.InputScale = -1 Then
                Setup1.InputScaleCmBx.SelectedIndex = 1
            Else
                Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            End If
            Setup1.NameTxBx1.Text = SetupInfoTemp.ZoneName1
            Setup1.NameTxBx2.Text = SetupInfoTemp.ZoneName2
            Setup1.UnitsTxBx1.Text = SetupInfoTemp.Unit1
            Setup1.UnitsTxBx2.Text = SetupInfoTemp.Unit2
            ' The stored strings replace the "YES"/"NO" captions just set, as in F4SetupInit,
            ' while the visibility keeps the exact "YES" result.
            Setup1.SensorPresentBtn1.Text = SetupInfoTemp.ZoneButton1
            Setup1.SensorPresentBtn2.Text = SetupInfoTemp.ZoneButton2
            Setup1.LoopCmboBx1.SelectedIndex = SetupInfoTemp.ZoneLoopComboBox1
            Setup1.LoopCmboBx2.SelectedIndex = SetupInfoTemp.ZoneLoopComboBox2
            ' This form shows event captions as multi-line text, so LF is widened to CRLF, as for
            ' the alarms. The other forms copy event text unchanged.
            Setup1.EventText1.Text = SetupInfoTemp.EventText1.Replace(vbLf, vbCrLf)
            Setup1.EventText2.Text = SetupInfoTemp.EventText2.Replace(vbLf, vbCrLf)
            Setup1.OutButton1.Text = SetupInfoTemp.OutButton1
            Setup1.OutButton2.Text = SetupInfoTemp.OutButton2

            ' All four alarm texts get the LF-to-CRLF widening and must be non-null. Their button
            ' captions are copied as stored.
            Setup1.AlarmText1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, vbCrLf)
            Setup1.AlarmText2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, vbCrLf)
            Setup1.AlarmText3.Text = SetupInfoTemp.AlarmText3.Replace(vbLf, vbCrLf)
            Setup1.AlarmText4.Text = SetupInfoTemp.AlarmText4.Replace(vbLf, vbCrLf)
            Setup1.AlarmButton1.Text = SetupInfoTemp.AlarmButton1
            Setup1.AlarmButton2.Text = SetupInfoTemp.AlarmButton2
            Setup1.AlarmButton3.Text = SetupInfoTemp.AlarmButton3
            Setup1.AlarmButton4.Text = SetupInfoTemp.AlarmButton4

            Dim CP As String = Convert.ToString(SetupInfoTemp.ComPort)
            CP = "COM" & CP
            ' LimitButton1 follows the same exact-"YES" rule as the sensor buttons, but changes
            ' only its colour and caption, not any other control's visibility.
            If SetupInfoTemp.LimitButton1 = "YES" Then
                Setup1.LimitBtn1.ForeColor = Color.DarkGreen
                Setup1.LimitBtn1.BackColor = Color.Gainsboro
                Setup1.LimitBtn1.Text = "YES"
            Else
                Setup1.LimitBtn1.ForeColor = Color.Black
                Setup1.LimitBtn1.BackColor = Color.Gainsboro
                Setup1.LimitBtn1.Text = "NO"
            End If

            ' Only two read-only flags apply on this form, against eight in SetupInit and
            ' F4SetupInit.
            Setup1.ReadOnly1.Checked = SetupInfoTemp.ReadOnly1
            Setup1.ReadOnly2.Checked = SetupInfoTemp.ReadOnly2
        End If
    End Sub


    ''' <summary>
    ''' Fills MCT4SetupEdit: name, control type, limit option, an optional third loop row, scale,
    ''' two loop names, six events and outputs, eight alarm checkboxes and names, and six read-only
    ''' flags.
    ''' </summary>
    Shared Sub MCT4SetupInit(SetupInfoTemp As SetupInfo, Setup1 As MCT4SetupEdit)
        If GlobalVariables.Version IsNot Nothing Then
            Setup1.NameTxtBx.Text = SetupInfoTemp.F4tName
            ' MCT4Config is used directly as the CtrlTypeCmBx index. The value 4 also enables the
            ' third control row below, unless the limit option takes that row.
            Setup1.CtrlTypeCmBx.SelectedIndex = SetupInfoTemp.MCT4Config

            Setup1.LimitCkBx.Checked = SetupInfoTemp.MCTLimit
            ' Because of the ElseIf, the limit option wins over config 4. With MCTLimit True, the
            ' third row reads "Limit" and uses Unit1 even when the config is 4. With MCTLimit
            ' False and config 4, it reads "Control Loop 3" and uses Unit3. With neither, the
            ' third row's controls keep their current visibility and text.
            If SetupInfoTemp.MCTLimit = True Then
                Setup1.CntrlTxBx3.Visible = True
                Setup1.LoopLbl3.Visible = True
                Setup1.CntrlTxBx3.Text = "Limit"
                Setup1.LoopLbl3.Text = "Limit Control"
                Setup1.CntrlUnitLbl3.Visible = True
                Setup1.CntrlUnitLbl3.Text = SetupInfoTemp.Unit1
            ElseIf SetupInfoTemp.MCT4Config = 4 Then
                Setup1.CntrlTxBx3.Visible = True
                Setup1.LoopLbl3.Visible = True
                Setup1.LoopLbl3.Text = "Control Loop 3"
                Setup1.CntrlTxBx3.Text = "Control Loop 3"
                Setup1.CntrlUnitLbl3.Visible = True
                Setup1.CntrlUnitLbl3.Text = SetupInfoTemp.Unit3
            End If

            ' As in F4SetupInit, a stored -1 here only clears the combo. The sentinel check
            ' further down then settles the selection on item 1.
            Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            Setup1.CntrlTxBx1.Text = SetupInfoTemp.ZoneName1
            Setup1.CntrlTxBx2.Text = SetupInfoTemp.ZoneName2
            Setup1.EventText1.Text = SetupInfoTemp.EventText1
            Setup1.EventText2.Text = SetupInfoTemp.EventText2
            Setup1.EventText3.Text = SetupInfoTemp.EventText3
            Setup1.EventText4.Text = SetupInfoTemp.EventText4
            Setup1.EventText5.Text = SetupInfoTemp.EventText5
            Setup1.EventText6.Text = SetupInfoTemp.EventText6
            Setup1.OutButton1.Text = SetupInfoTemp.OutButton1
            Setup1.OutButton2.Text = SetupInfoTemp.OutButton2
            Setup1.OutButton3.Text = SetupInfoTemp.OutButton3
            Setup1.OutButton4.Text = SetupInfoTemp.OutButton4
            Setup1.OutButton5.Text = SetupInfoTemp.OutButton5
            Setup1.OutButton6.Text = SetupInfoTemp.OutButton6
            ' The eight alarm slots each pair a used checkbox with a name box, numbered 1 to 8 on
            ' both the form and the record.
            Setup1.AlmCkBx1.Checked = SetupInfoTemp.AlarmUsed1
            Setup1.AlmCkBx2.Checked = SetupInfoTemp.AlarmUsed2
            Setup1.AlmCkBx3.Checked = SetupInfoTemp.AlarmUsed3
            Setup1.AlmCkBx4.Checked = SetupInfoTemp.AlarmUsed4
            Setup1.AlmCkBx5.Checked = SetupInfoTemp.AlarmUsed5
            Setup1.AlmCkBx6.Checked = SetupInfoTemp.AlarmUsed6
            Setup1.AlmCkBx7.Checked = SetupInfoTemp.AlarmUsed7
            Setup1.AlmCkBx8.Checked = SetupInfoTemp.AlarmUsed8
            Setup1.AlmTxBx1.Text = SetupInfoTemp.AlarmName1
            Setup1.AlmTxBx2.Text = SetupInfoTemp.AlarmName2
            Setup1.AlmTxBx3.Text = SetupInfoTemp.AlarmName3
            Setup1.AlmTxBx4.Text = SetupInfoTemp.AlarmName4
            Setup1.AlmTxBx5.Text = SetupInfoTemp.AlarmName5
            Setup1.AlmTxBx6.Text = SetupInfoTemp.AlarmName6
            Setup1.AlmTxBx7.Text = SetupInfoTemp.AlarmName7
            Setup1.AlmTxBx8.Text = SetupInfoTemp.AlarmName8

            ' -1 selects item 1. Any other value re-applies the index set earlier and must be
            ' within the combo's item range.
            If SetupInfoTemp.InputScale = -1 Then
                Setup1.InputScaleCmBx.SelectedIndex = 1
            Else
                Setup1.InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            End If

            ' Six read-only flags apply here, one per event and output pair copied above.
            Setup1.ReadOnly1.Checked = SetupInfoTemp.ReadOnly1
            Setup1.ReadOnly2.Checked = SetupInfoTemp.ReadOnly2
            Setup1.ReadOnly3.Checked = SetupInfoTemp.ReadOnly3
            Setup1.ReadOnly4.Checked = SetupInfoTemp.ReadOnly4
            Setup1.ReadOnly5.Checked = SetupInfoTemp.ReadOnly5
            Setup1.ReadOnly6.Checked = SetupInfoTemp.ReadOnly6
        End If
    End Sub

End Class
