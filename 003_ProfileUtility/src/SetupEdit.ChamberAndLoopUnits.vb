' Keeps the setup editor's chamber-type defaults, cascade-loop wiring and unit captions in step
' with each other and with the shared ControlMain titles and numbers. Picking a chamber type
' rewrites the default captions of the loop buttons, control, slot and event fields, and reads the
' LoopLbl captions to tell cascade layouts apart. Checking a loop box searches for the first
' setpoint, SP1 to SP4, that the SPLbl captions do not already show as claimed. It records the
' result both in ControlMain and in that loop's SPLbl. Those SPLbl captions act as shared state:
' the unit handlers read them later to decide which PV units box receives a loop's unit.
Imports System.Threading
Partial Public Class SetupEdit
    Inherits Form
#Region "Btns/Lbls/Txtbx"
    ''' <summary>
    ''' Applies default captions for the chosen chamber type. Each case writes the loop buttons and
    ''' base captions first, then an optional overlay driven by slot visibility or a check box, so
    ''' the overlay wins wherever both touch the same control; swapping that order changes what the
    ''' user sees.
    ''' </summary>
    Private Sub ChamberLstBx_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ChamberLstBx.SelectedIndexChanged
        ' Skips all relabelling until the form has finished loading, so restoring a saved
        ' selection does not overwrite loaded captions.
        If IsLoaded Then
            Select Case ChamberLstBx.SelectedIndex
                Case 0
                    ' Index 0 resets to generic captions only after a typed chamber has been
                    ' chosen, because only cases 1 to 5 set LastTypeFlag; selecting 0 first leaves
                    ' the existing captions untouched.
                    If LastTypeFlag = False Then
                        Exit Sub
                    End If
                    ' The generic layout marks only loop 1 as used.
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    ' With loop 1 as a cascade, PV 1 feeds both its outer and inner fields, so
                    ' loops 2 to 4 are numbered from PV 1 again (PV 1, PV 2, PV 3) instead of PV 2
                    ' to PV 4.
                    If LoopLbl1.Text.Contains("Cascade") Then
                        CntrlTxBx1.Text = "PV 1 Outer LP"
                        InnerTxBx1.Text = "PV 1 Inner LP"
                        CntrlTxBx2.Text = "PV 1"
                        CntrlTxBx3.Text = "PV 2"
                        CntrlTxBx4.Text = "PV 3"
                    Else
                        CntrlTxBx1.Text = "PV 1"
                        CntrlTxBx2.Text = "PV 2"
                        CntrlTxBx3.Text = "PV 3"
                        CntrlTxBx4.Text = "PV 4"
                    End If
                    ' Runs after the loop 1 block and overwrites control fields 2 to 4, so a
                    ' cascade on loop 2 takes precedence over whatever the loop 1 branch wrote
                    ' there.
                    If LoopLbl2.Text.Contains("Cascade") Then
                        CntrlTxBx2.Text = "PV 2 Outer LP"
                        InnerTxBx2.Text = "PV 2 Inner LP"
                        CntrlTxBx3.Text = "PV 1"
                        CntrlTxBx4.Text = "PV 2"
                    End If
                    ' Event and slot captions are reset in every case here, so names from a
                    ' previous chamber type do not linger.
                    EventText1.Text = "Event 1" & vbCrLf & "Output"
                    EventText2.Text = "Event 2" & vbCrLf & "Output"
                    EventText3.Text = "Event 3" & vbCrLf & "Output"
                    EventText4.Text = "Event 4" & vbCrLf & "Output"
                    EventText5.Text = "Event 5" & vbCrLf & "Output"
                    EventText6.Text = "Event 6" & vbCrLf & "Output"
                    SlotTxBx11.Text = "Slot 1 Input 1"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                Case 1 'Humid 1 PV
                    ' In cascade mode the outer field gets Product Temp from slot 5 and the inner
                    ' field gets Air Temp from slot 1, and all six outputs are marked Used.
                    If LoopLbl1.Text.Contains("Cascade") Then
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx51.Text = "Product Temp"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        CntrlTxBx1.Text = "Product Temp"
                        InnerTxBx1.Text = "Air Temp"
                        EventText2.Text = "BOOST COOL"
                        EventText3.Text = "AMB LOCK ON"
                        EventText5.Text = "DRY AIR PURGE"
                        EventText6.Text = "GN2 PURGE"
                        OutButton1.Text = "Used"
                        OutButton2.Text = "Used"
                        OutButton3.Text = "Used"
                        OutButton4.Text = "Used"
                        OutButton5.Text = "Used"
                        OutButton6.Text = "Used"
                    Else
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        CntrlTxBx1.Text = "Air Temp"
                        InnerTxBx1.Text = "PV 1 Inner LP"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Slot 5 Input 1"
                        EventText1.Text = "BOOST COOL"
                        EventText2.Text = "GAS PURGE"
                        EventText3.Text = "BOOST HEAT"
                    End If
                    ' The humidity overlay comes after both branches, so when SlotCkBx21 is
                    ' checked its names replace EventText1 and EventText4 whichever branch ran.
                    ' For example, the non-cascade branch sets EventText1 to BOOST COOL and this
                    ' block turns it into RH ENABLE. Slot 2 is made visible first so its Humidity
                    ' caption shows.
                    SlotTxBx21.Visible = True
                    If SlotCkBx21.Checked = True Then 'humid sensor connected
                        CntrlTxBx2.Text = "Humidity"
                        SlotTxBx21.Text = "Humidity"
                        LPBtn2.Text = "YES"
                        EventText1.Text = "RH ENABLE"
                        EventText4.Text = "DEHUMID AIR"
                        CntrlUnitLbl2.Text = " %RH"
                    End If
                    ' Records that a typed chamber is selected, which arms the reset in case 0.
                    LastTypeFlag = True
                Case 2 'RA Temp
                    If LoopLbl1.Text.Contains("Cascade") Then
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx51.Text = "Product Temp"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Product Temp"
                        CntrlTxBx1.Text = "Product Temp"
                        InnerTxBx1.Text = "Air Temp"
                    Else
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        CntrlTxBx1.Text = "Air Temp"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Slot 5 Input 1"
                    End If
                    ' Trace Oxygen is written only when slot 4 is shown; otherwise the generic
                    ' slot 4 caption set by the branch above stays.
                    If SlotTxBx41.Visible = True Then
                        SlotTxBx41.Text = "Trace Oxygen"
                    End If
                    LastTypeFlag = True
                Case 3 'Humid
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    CntrlTxBx1.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    ' Slots 3 to 5 are reset only inside this block, so when slot 2 is hidden they
                    ' keep their previous captions and loop 2 stays NO.
                    If SlotTxBx21.Visible = True Then 'PV2 RH
                        SlotTxBx21.Text = "Humidity"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Slot 5 Input 1"
                        LPBtn2.Text = "YES"
                        CntrlTxBx2.Text = "Humidity"
                    End If
                    LastTypeFlag = True
                Case 4 'Toxy
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    CntrlTxBx1.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                    ' Humidity is read from slot 4 here rather than slot 2, but it still becomes
                    ' control loop 2's PV; with slot 4 visible, LPBtn2 turns YES and CntrlTxBx2
                    ' reads Humidity.
                    If SlotTxBx41.Visible = True Then 'PV2 RH
                        SlotTxBx41.Text = "Humidity"
                        LPBtn2.Text = "YES"
                        CntrlTxBx2.Text = "Humidity"
                    End If
                    LastTypeFlag = True
                Case 5
                    ' Same cascade layout as case 2, except that Product Temp comes in on slot 3
                    ' instead of slot 5.
                    If LoopLbl1.Text.Contains("Cascade") Then
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx31.Text = "Product Temp"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Slot 5 Input 1"
                        CntrlTxBx1.Text = "Product Temp"
                        InnerTxBx1.Text = "Air Temp"
                    Else
                        LPBtn1.Text = "YES"
                        LPBtn2.Text = "NO"
                        LPBtn3.Text = "NO"
                        LPBtn4.Text = "NO"
                        CntrlTxBx1.Text = "Air Temp"
                        SlotTxBx11.Text = "Air Temp"
                        SlotTxBx31.Text = "Slot 3 Input 1"
                        SlotTxBx21.Text = "Slot 2 Input 1"
                        SlotTxBx41.Text = "Slot 4 Input 1"
                        SlotTxBx51.Text = "Slot 5 Input 1"
                    End If
                    ' Humidity overlay on slot 2, applied after either branch so it overrides the
                    ' loop 2 captions both branches leave behind.
                    If SlotTxBx21.Visible = True Then 'PV2 RH
                        CntrlTxBx2.Text = "Humidity"
                        SlotTxBx21.Text = "Humidity"
                        LPBtn2.Text = "YES"
                    End If
                    LastTypeFlag = True
            End Select
        End If
    End Sub
#End Region
#Region "Main Control"
    ''' <summary>
    ''' Tries to attach cascade loop 1 to the first free setpoint, testing SP1 to SP4 in order. SPn
    ''' is skipped when SPLbl3 or SPLbl4 reads "Control Loop is connected" to SPn, or when SPLbl2
    ''' does so without saying the cascade loop is not connected. A free setpoint with a real PV
    ''' input gets CntrlTxBx1 as its ControlMain title; a free one whose PVInputLbl is "None" stops
    ''' the search with a message and does not fall through to the next.
    ''' </summary>
    Private Sub LP1CkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LP1CkBx.CheckedChanged
        'needs to account for the control block being connected to different sp's or disconnected
        Dim IsCntrlConnected As Boolean = False
        ' All the label tests below are substring matches on captions that contain vbCrLf, so
        ' changing the wording or the line break of any SPLbl caption breaks this matching.
        If LP1CkBx.Checked = True And LoopLbl1.Text.Contains("Cascade") And IsLoaded = True Then
            If (SPLbl2.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False Then
                If LPBtn1.Text = "YES" And PVInputLbl1.Text <> "None" Then
                    ControlMain.PV1Title = CntrlTxBx1.Text
                    IsCntrlConnected = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP1 of Profile Block"
                    ControlMain.PV1Number = 1
                Else
                    MessageBox.Show("There is no input connection to PV1 of the Profile Block or Control Loop Used is set to NO")
                    ' Unchecking here raises CheckedChanged again with Checked False, and that
                    ' nested call goes down the ElseIf path rather than repeating this search.
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            ElseIf SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = True And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = True Then
                MessageBox.Show("Control Loop 1 and Control Loop 2 are connected to SP1 and SP2, Cascade Loop cannot be connected to SP1 or SP2 of the Profile Block")
                LP1CkBx.Checked = False
                Exit Sub
            End If
            ' Worked case: SPLbl3 reads "Control Loop is connected" + vbCrLf + "to SP1" and
            ' nothing claims SP2. The SP1 block is skipped and this test passes. With PVInputLbl2
            ' not "None", PV2Title becomes CntrlTxBx1.Text and PV1Number becomes 2, and the SP3
            ' and SP4 blocks are skipped because IsCntrlConnected is now True.
            If (SPLbl2.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False And IsCntrlConnected = False Then
                If LPBtn1.Text = "YES" And PVInputLbl2.Text <> "None" Then
                    ControlMain.PV2Title = CntrlTxBx1.Text
                    IsCntrlConnected = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP2 of Profile Block"
                    ' PV1Number holds the setpoint number that loop 1's cascade landed on, 1 to 4,
                    ' matching the SPn named in SPLbl1.
                    ControlMain.PV1Number = 2
                Else
                    MessageBox.Show("There is no input connection to PV2 of the Profile Block or Control Loop Used is set to NO")
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            If (SPLbl2.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False And IsCntrlConnected = False Then
                If LPBtn1.Text = "YES" And PVInputLbl3.Text <> "None" Then
                    ControlMain.PV3Title = CntrlTxBx1.Text
                    IsCntrlConnected = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP3 of Profile Block"
                    ControlMain.PV1Number = 3
                Else
                    MessageBox.Show("There is no input connection to PV3 of the Profile Block or Control Loop Used is set to NO")
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            If (SPLbl2.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False And IsCntrlConnected = False Then
                If LPBtn1.Text = "YES" And PVInputLbl4.Text <> "None" Then
                    ControlMain.PV4Title = CntrlTxBx1.Text
                    IsCntrlConnected = True
                    SPLbl1.Text = "Cascade Loop is connected" & vbCrLf & "to SP4 of Profile Block"
                    ControlMain.PV1Number = 4
                Else
                    MessageBox.Show("There is no input connection to PV4 of the Profile Block or Control Loop Used is set to NO")
                    LP1CkBx.Checked = False
                    Exit Sub
                End If
            End If
            'cascade cannot be connected to SP1 or SP2, if they are already connected to each other
        ElseIf Not LoopLbl1.Text.Contains("Control") Then
            If SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = True And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = True Then
                MessageBox.Show("Control Loop 1 and Control Loop 2 are connected to SP1 and SP2, Cascade Loop cannot be connected to SP1 or SP2 of the Profile Block")
                LP1CkBx.Checked = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the loop 1 search for loop 2: it writes CntrlTxBx2 into a ControlMain title, the
    ''' setpoint number into ControlMain.PV2Number, and the result into SPLbl2. SP1 is considered
    ''' only while SPLbl1 still says the cascade loop is not connected, so loop 1's cascade keeps
    ''' priority on SP1.
    ''' </summary>
    Private Sub LP2CkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LP2CkBx.CheckedChanged
        'needs to account for the control block being connected to different sp's or disconnected
        Dim IsCntrlConnected As Boolean = False
        If LP2CkBx.Checked = True And LoopLbl2.Text.Contains("Cascade") And IsLoaded = True Then
            If SPLbl1.Text.Contains("Cascade Loop is not connected") = True And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") = False Then
                If LPBtn2.Text = "YES" And PVInputLbl1.Text <> "None" Then
                    ControlMain.PV1Title = CntrlTxBx2.Text
                    IsCntrlConnected = True
                    SPLbl2.Text = "Cascade Loop is connected" & vbCrLf & "to SP1 of Profile Block"
                    ControlMain.PV2Number = 1
                Else
                    MessageBox.Show("There is no input connection to PV1 of the Profile Block or Control Loop Used is set to NO")
                    LP2CkBx.Checked = False
                    Exit Sub
                End If
            End If
            ' SP2 is skipped when loop 1's cascade already holds it. For example, SPLbl1 reading
            ' "Cascade Loop is connected" + vbCrLf + "to SP2 of Profile Block" sends the search on
            ' to SP3.
            If SPLbl1.Text.Contains("Cascade Loop is connected" & vbCrLf & "to SP2") = False And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") = False And IsCntrlConnected = False Then
                If LPBtn2.Text = "YES" And PVInputLbl2.Text <> "None" Then
                    ControlMain.PV2Title = CntrlTxBx2.Text
                    IsCntrlConnected = True
                    SPLbl2.Text = "Cascade Loop is connected" & vbCrLf & "to SP2 of Profile Block"
                    ControlMain.PV2Number = 2
                Else
                    MessageBox.Show("There is no input connection to PV2 of the Profile Block or Control Loop Used is set to NO")
                    LP2CkBx.Checked = False
                    Exit Sub
                End If
            End If
            If (SPLbl1.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP3") = False And IsCntrlConnected = False Then
                If LPBtn2.Text = "YES" And PVInputLbl3.Text <> "None" Then
                    ControlMain.PV3Title = CntrlTxBx2.Text
                    IsCntrlConnected = True
                    SPLbl2.Text = "Cascade Loop is connected" & vbCrLf & "to SP3 of Profile Block"
                    ControlMain.PV2Number = 3
                Else
                    MessageBox.Show("There is no input connection to PV3 of the Profile Block or Control Loop Used is set to NO")
                    LP2CkBx.Checked = False
                    Exit Sub
                End If
            End If
            If (SPLbl1.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False Or SPLbl2.Text.Contains("Cascade Loop is not connected") = True) And SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP4") = False And IsCntrlConnected = False Then
                If LPBtn2.Text = "YES" And PVInputLbl4.Text <> "None" Then
                    ControlMain.PV4Title = CntrlTxBx2.Text
                    IsCntrlConnected = True
                    SPLbl2.Text = "Cascade Loop is connected" & vbCrLf & "to SP4 of Profile Block"
                    ' As with loop 1, PV2Number ends up as the setpoint number, here 4, matching
                    ' the caption written into SPLbl2.
                    ControlMain.PV2Number = 4
                Else
                    MessageBox.Show("There is no input connection to PV4 to the Profile Block or Control Loop Used is set to NO")
                    LP2CkBx.Checked = False
                    Exit Sub
                End If
            End If
        Else
            ' Reached when unchecking, when loop 2 is not a cascade, or before loading finishes.
            ' Unless LoopLbl2 mentions Control, SPLbl2 is reset to the not-connected caption. Loop
            ' 1's tests look for that phrase, so SP1 becomes free for it again. Setting Checked to
            ' False re-enters this handler, which lands here again and writes the same caption.
            If LoopLbl2.Text.Contains("Control") = False Then
                SPLbl2.Text = "Cascade Loop is not connected" & vbCrLf & "to Profile Block"
                LP2CkBx.Checked = False
            End If
        End If
    End Sub
#End Region
#Region "Unit Label Change"
    ''' <summary>
    ''' Pushes loop 1's unit to the PV units box of whichever setpoint SPLbl1 names. The pattern "is
    ''' connected" + vbCrLf + "to SPn" matches both the Cascade and the Control captions but not "is
    ''' not connected", so a loop that is not attached updates no PV units box.
    ''' </summary>
    Private Sub CntrlUnitLbl1_Validated(sender As Object, e As EventArgs) Handles CntrlUnitLbl1.Validated
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP1") = True Then
            ' A bare F or C gains a degree sign from Chr(176); anything else, such as an already
            ' prefixed unit or " %RH", is copied unchanged. For example, typing C while SPLbl1
            ' reads "…to SP3 of Profile Block" sets PV3UnitsTxBx to °C.
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP2") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP3") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP4") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        ' Normalises the label itself after the copies, so a later validation sees °F or °C and
        ' passes it through the Else branches unchanged.
        If CntrlUnitLbl1.Text = "F" Then
            CntrlUnitLbl1.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl1.Text = "C" Then
            CntrlUnitLbl1.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same mapping for loop 2, driven by SPLbl2. When two SPLbl captions name the same setpoint,
    ''' the handler that validates last decides that PV units box.
    ''' </summary>
    Private Sub CntrlUnitLbl2_Validated(sender As Object, e As EventArgs) Handles CntrlUnitLbl2.Validated
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP1") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP2") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP3") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP4") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        ' Adds the degree sign to loop 2's own label only after its value has been copied to the
        ' PV box.
        If CntrlUnitLbl2.Text = "F" Then
            CntrlUnitLbl2.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl2.Text = "C" Then
            CntrlUnitLbl2.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same mapping for the third unit field, driven by SPLbl3, the caption that loop 1's and loop
    ''' 2's searches treat as claiming a setpoint.
    ''' </summary>
    Private Sub CntrlUnitLbl3_Validated(sender As Object, e As EventArgs) Handles CntrlUnitLbl3.Validated
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP1") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP2") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP3") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP4") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        ' Adds the degree sign to the third unit label only after its value has been copied to the
        ' PV box.
        If CntrlUnitLbl3.Text = "F" Then
            CntrlUnitLbl3.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl3.Text = "C" Then
            CntrlUnitLbl3.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same mapping for the fourth unit field, driven by SPLbl4. A bare F entered while SPLbl4
    ''' names SP1 yields °F in PV1UnitsTxBx and in the label.
    ''' </summary>
    Private Sub CntrlUnitLbl4_Validated(sender As Object, e As EventArgs) Handles CntrlUnitLbl4.Validated
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP1") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP2") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP3") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP4") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        ' Adds the degree sign to the fourth unit label only after its value has been copied to
        ' the PV box.
        If CntrlUnitLbl4.Text = "F" Then
            CntrlUnitLbl4.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl4.Text = "C" Then
            CntrlUnitLbl4.Text = Chr(176) & "C"
        End If
    End Sub
#End Region

End Class
