' Copies saved settings from the shared MainStartup.Menus object into this setup form's controls:
' PLC input and output names, the PLC IP and network address, per-channel on and off colors,
' device checkboxes, group visibility and vibration MAC addresses. Each block is guarded by a
' check on one stored value, so when that value is missing the controls keep their designer
' defaults. Colors are stored as strings and turned into Color values through
' ConvertStringToColor. The checkbox block must run before the MAC address blocks, because those
' read the checkbox states it has just set.
Imports Profile.Fanuc.F4T
Imports Profile.ProdMets
Imports Profile.ProgramSetup
Imports Profile.TimerLaser
Partial Public Class SystemSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form loads, before it is first shown. It reads only from MainStartup.Menus and
    ''' writes only to this form's controls, so loading the form never changes stored settings.
    ''' </summary>
    Private Sub SystemSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'name buttons in menu for use in watchdog timer where we read the PLC IN and PLC OUT
        If MainStartup.Menus.PLCINName1 IsNot Nothing Then
            ' Only PLCINName1 is tested, but once it is set every name in the block is assigned as
            ' it stands. Text boxes are numbered from zero and properties from one, so InputTxBx0
            ' gets PLCINName1 and InputTxBx11 gets PLCINName12.
            InputTxBx0.Text = MainStartup.Menus.PLCINName1
            InputTxBx1.Text = MainStartup.Menus.PLCINName2
            InputTxBx2.Text = MainStartup.Menus.PLCINName3
            InputTxBx3.Text = MainStartup.Menus.PLCINName4
            InputTxBx4.Text = MainStartup.Menus.PLCINName5
            InputTxBx5.Text = MainStartup.Menus.PLCINName6
            InputTxBx6.Text = MainStartup.Menus.PLCINName7
            InputTxBx7.Text = MainStartup.Menus.PLCINName8
            InputTxBx8.Text = MainStartup.Menus.PLCINName9
            InputTxBx9.Text = MainStartup.Menus.PLCINName10
            InputTxBx10.Text = MainStartup.Menus.PLCINName11
            InputTxBx11.Text = MainStartup.Menus.PLCINName12

            ' These are the names for the off state of the same twelve inputs, with the same
            ' offset by one.
            InputOffTxBx0.Text = MainStartup.Menus.PLCINOffName1
            InputOffTxBx1.Text = MainStartup.Menus.PLCINOffName2
            InputOffTxBx2.Text = MainStartup.Menus.PLCINOffName3
            InputOffTxBx3.Text = MainStartup.Menus.PLCINOffName4
            InputOffTxBx4.Text = MainStartup.Menus.PLCINOffName5
            InputOffTxBx5.Text = MainStartup.Menus.PLCINOffName6
            InputOffTxBx6.Text = MainStartup.Menus.PLCINOffName7
            InputOffTxBx7.Text = MainStartup.Menus.PLCINOffName8
            InputOffTxBx8.Text = MainStartup.Menus.PLCINOffName9
            InputOffTxBx9.Text = MainStartup.Menus.PLCINOffName10
            InputOffTxBx10.Text = MainStartup.Menus.PLCINOffName11
            InputOffTxBx11.Text = MainStartup.Menus.PLCINOffName12

            ' Outputs have eight slots, not twelve, so OutTxBx0 to OutTxBx7 take PLCOUTName1 to
            ' PLCOUTName8.
            OutTxBx0.Text = MainStartup.Menus.PLCOUTName1
            OutTxBx1.Text = MainStartup.Menus.PLCOUTName2
            OutTxBx2.Text = MainStartup.Menus.PLCOUTName3
            OutTxBx3.Text = MainStartup.Menus.PLCOUTName4
            OutTxBx4.Text = MainStartup.Menus.PLCOUTName5
            OutTxBx5.Text = MainStartup.Menus.PLCOUTName6
            OutTxBx6.Text = MainStartup.Menus.PLCOUTName7
            OutTxBx7.Text = MainStartup.Menus.PLCOUTName8


            OutOffTxBx0.Text = MainStartup.Menus.PLCOUTOffName1
            OutOffTxBx1.Text = MainStartup.Menus.PLCOUTOffName2
            OutOffTxBx2.Text = MainStartup.Menus.PLCOUTOffName3
            OutOffTxBx3.Text = MainStartup.Menus.PLCOUTOffName4
            OutOffTxBx4.Text = MainStartup.Menus.PLCOUTOffName5
            OutOffTxBx5.Text = MainStartup.Menus.PLCOUTOffName6
            OutOffTxBx6.Text = MainStartup.Menus.PLCOUTOffName7
            OutOffTxBx7.Text = MainStartup.Menus.PLCOUTOffName8

            ' The IP and network address share the guard on the first input name, so they load
            ' only when PLCINName1 is set.
            IPTxBx.Text = MainStartup.Menus.PLCIPAddr
            NetworkTxBx.Text = MainStartup.Menus.PLCNetworkAddr

        End If

        'read IO button colors upon boot
        If MainStartup.Menus.InOffColor0 <> "" Then
            ' The whole color block is gated on InOffColor0 alone. Each stored string goes through
            ' ConvertStringToColor.Convert, and CType turns that Object result into a Color.
            ' Unlike the names above, color properties are numbered from zero, so InOnColor0 goes
            ' to InOnColorBtn0.
            InOnColorBtn0.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor0), Color)
            InOnColorBtn1.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor1), Color)
            InOnColorBtn2.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor2), Color)
            InOnColorBtn3.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor3), Color)
            InOnColorBtn4.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor4), Color)
            InOnColorBtn5.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor5), Color)
            InOnColorBtn6.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor6), Color)
            InOnColorBtn7.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor7), Color)
            InOnColorBtn8.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor8), Color)
            InOnColorBtn9.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor9), Color)
            InOnColorBtn10.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor10), Color)
            InOnColorBtn11.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOnColor11), Color)

            ' These are the off colors for the same twelve inputs, indexed 0 to 11 to match the on
            ' colors.
            InOffColorBtn0.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor0), Color)
            InOffColorBtn1.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor1), Color)
            InOffColorBtn2.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor2), Color)
            InOffColorBtn3.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor3), Color)
            InOffColorBtn4.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor4), Color)
            InOffColorBtn5.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor5), Color)
            InOffColorBtn6.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor6), Color)
            InOffColorBtn7.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor7), Color)
            InOffColorBtn8.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor8), Color)
            InOffColorBtn9.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor9), Color)
            InOffColorBtn10.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor10), Color)
            InOffColorBtn11.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.InOffColor11), Color)


            ' Output colors cover eight channels, 0 to 7, matching the eight output name boxes.
            OutOnColorBtn0.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor0), Color)
            OutOnColorBtn1.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor1), Color)
            OutOnColorBtn2.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor2), Color)
            OutOnColorBtn3.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor3), Color)
            OutOnColorBtn4.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor4), Color)
            OutOnColorBtn5.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor5), Color)
            OutOnColorBtn6.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor6), Color)
            OutOnColorBtn7.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOnColor7), Color)


            ' These are the off colors for the eight outputs, paired by index with the on colors
            ' above.
            OutOffColorBtn0.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor0), Color)
            OutOffColorBtn1.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor1), Color)
            OutOffColorBtn2.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor2), Color)
            OutOffColorBtn3.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor3), Color)
            OutOffColorBtn4.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor4), Color)
            OutOffColorBtn5.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor5), Color)
            OutOffColorBtn6.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor6), Color)
            OutOffColorBtn7.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OutOffColor7), Color)

            ' Both buttons are assigned again in the next block, so what they show after loading
            ' is decided there.
            IOOnColorBtn.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor), Color)
            IOOffColorBtn.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor), Color)


        End If

        ' This check is separate from the color block, so it sets both buttons even when
        ' InOffColor0 is empty. For example, if OnTextcolor is "" and InOffColor0 is set, the
        ' buttons still end up White and Black, which overwrites the values set just above. In
        ' Visual Basic a Nothing string also compares equal to "", so it takes the same default
        ' path.
        If MainStartup.Menus.OnTextcolor <> "" Then
            IOOnColorBtn.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OnTextcolor), Color)
            IOOffColorBtn.BackColor = CType(ConvertStringToColor.Convert(MainStartup.Menus.OffTextcolor), Color)


        Else
            IOOnColorBtn.BackColor = Color.White
            IOOffColorBtn.BackColor = Color.Black
        End If

        ' Only the F4T, PM, F4 and event-out flags open this block. A stored setup with just the
        ' vibration or D4T flag set takes the Else path: its groups are hidden and its checkboxes
        ' keep their designer state.
        If MainStartup.Menus.F4TUsedCkBx = True Or MainStartup.Menus.PMUsedCkBx = True Or MainStartup.Menus.F4UsedCkBx = True _
        Or MainStartup.Menus.EventOutUsedCkBx = True Then

            F4TCkBx.Checked = MainStartup.Menus.F4TUsedCkBx
            F4CkBx.Checked = MainStartup.Menus.F4UsedCkBx
            D4TCkBx.Checked = MainStartup.Menus.D4TUsedCkBx
            PLCCkBx.Checked = MainStartup.Menus.PLCUsedCkBx
            VibeCkBx.Checked = MainStartup.Menus.VibeUsedCkBx
            VibeCkBx2.Checked = MainStartup.Menus.VibeUsedCkBx2
            VibeCkBx3.Checked = MainStartup.Menus.VibeUsedCkBx3
            VibeCkBx4.Checked = MainStartup.Menus.VibeUsedCkBx4

            SettingsCkBx.Checked = MainStartup.Menus.SettingsCkBx
            PMCkBx.Checked = MainStartup.Menus.PMUsedCkBx

            ' Group visibility comes from its own stored flags, VibeGpBx and D4TGpBx, and not from
            ' the checkboxes set above.
            VibeGrpBx.Visible = MainStartup.Menus.VibeGpBx
            D4TGrpBx.Visible = MainStartup.Menus.D4TGpBx
            EventOutGrpBx.Visible = MainStartup.Menus.EventOutUsedCkBx


            ' EventOutUsedCkBx drives both this checkbox and the visibility of EventOutGrpBx, so
            ' the two always agree after loading.
            Event914CkBx.Checked = MainStartup.Menus.EventOutUsedCkBx

        Else
            ' Hides all three optional groups when none of the four flags is set.
            VibeGrpBx.Visible = False
            D4TGrpBx.Visible = False
            EventOutGrpBx.Visible = False
        End If

        ' Reads the checkbox state set by the block above. The MAC address is copied only when the
        ' sensor is checked and the stored value is not empty or Nothing; otherwise the text box
        ' keeps what the designer gave it. And evaluates both sides, which is harmless here.
        If VibeCkBx.Checked = True And MainStartup.Menus.VibeMACAddr <> "" Then
            MacAddrTxBx.Text = MainStartup.Menus.VibeMACAddr
        End If

        ' Applies the same rule to the second vibration sensor, pairing VibeCkBx2 with
        ' VibeMACAddr2.
        If VibeCkBx2.Checked = True And MainStartup.Menus.VibeMACAddr2 <> "" Then
            MacAddrTxBx2.Text = MainStartup.Menus.VibeMACAddr2
        End If

        ' Applies the same rule to the third sensor, pairing VibeCkBx3 with VibeMACAddr3.
        If VibeCkBx3.Checked = True And MainStartup.Menus.VibeMACAddr3 <> "" Then
            MacAddrTxBx3.Text = MainStartup.Menus.VibeMACAddr3
        End If

        ' Applies the same rule to the fourth and last sensor slot, pairing VibeCkBx4 with
        ' VibeMACAddr4.
        If VibeCkBx4.Checked = True And MainStartup.Menus.VibeMACAddr4 <> "" Then
            MacAddrTxBx4.Text = MainStartup.Menus.VibeMACAddr4
        End If

    End Sub
End Class
