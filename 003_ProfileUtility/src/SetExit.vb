Imports VB = Microsoft.VisualBasic
Partial Public Class SetExit

    ''' <summary>
    ''' Applies an F4T controller's event output settings to its windows after a setup is saved
    ''' (SetupExit2.SaveAdresses and SetupEditExit.SaveAdresses call it once the PV names are
    ''' mapped). For each of the eight outputs the stored EventText names the output on the panel,
    ''' in the profile editor and in the data-log setup; an output whose OutButton reads "Not Used"
    ''' is hidden on the panel and in the profile editor. The panel's event group is hidden only
    ''' when all eight are unused, as in F4SetupExit and SetupExit2.MC4TInit.
    ''' </summary>
    Public Shared Sub SaveValues(SetupInfoTemp As SetupInfo, ControlMain As Main1, Control1 As Control1, Alarm1 As Alarm1, Alarm2 As Alarm2,
                                 SetupGraph As SetupGraph, Tune As Tune, DataLogSetup As DataLogSetup, SoftAlarms As SoftAlarms,
                                 ComPort As AxMBAXPLib.AxMbaxp, ProfileEditor As ProfileEditor, Profile1 As Profile1, Variables As Variables)

        Dim EventTexts() As String = {SetupInfoTemp.EventText1, SetupInfoTemp.EventText2, SetupInfoTemp.EventText3, SetupInfoTemp.EventText4,
                                      SetupInfoTemp.EventText5, SetupInfoTemp.EventText6, SetupInfoTemp.EventText7, SetupInfoTemp.EventText8}
        Dim OutButtons() As String = {SetupInfoTemp.OutButton1, SetupInfoTemp.OutButton2, SetupInfoTemp.OutButton3, SetupInfoTemp.OutButton4,
                                      SetupInfoTemp.OutButton5, SetupInfoTemp.OutButton6, SetupInfoTemp.OutButton7, SetupInfoTemp.OutButton8}
        Dim MainTexts() As Control = {ControlMain.EventText1, ControlMain.EventText2, ControlMain.EventText3, ControlMain.EventText4,
                                      ControlMain.EventText5, ControlMain.EventText6, ControlMain.EventText7, ControlMain.EventText8}
        Dim MainButtons() As Control = {ControlMain.EventBtn1, ControlMain.EventBtn2, ControlMain.EventBtn3, ControlMain.EventBtn4,
                                        ControlMain.EventBtn5, ControlMain.EventBtn6, ControlMain.EventBtn7, ControlMain.EventBtn8}
        Dim EditorCombos() As Control = {ProfileEditor.EventCmboBx1, ProfileEditor.EventCmboBx2, ProfileEditor.EventCmboBx3, ProfileEditor.EventCmboBx4,
                                         ProfileEditor.EventCmboBx5, ProfileEditor.EventCmboBx6, ProfileEditor.EventCmboBx7, ProfileEditor.EventCmboBx8}
        Dim EditorLabels() As Control = {ProfileEditor.EventOutLbl1, ProfileEditor.EventOutLbl2, ProfileEditor.EventOutLbl3, ProfileEditor.EventOutLbl4,
                                         ProfileEditor.EventOutLbl5, ProfileEditor.EventOutLbl6, ProfileEditor.EventOutLbl7, ProfileEditor.EventOutLbl8}
        Dim LogCheckBoxes() As Control = {DataLogSetup.EventOutCkBx1, DataLogSetup.EventOutCkBx2, DataLogSetup.EventOutCkBx3, DataLogSetup.EventOutCkBx4,
                                          DataLogSetup.EventOutCkBx5, DataLogSetup.EventOutCkBx6, DataLogSetup.EventOutCkBx7, DataLogSetup.EventOutCkBx8}

        Dim AnyUsed As Boolean = False
        For i As Integer = 0 To 7
            Dim Name As String = If(EventTexts(i), "")
            MainTexts(i).Text = Name
            ' Only the exact text "Not Used" hides an output, as in the other setup exits.
            Dim Used As Boolean = OutButtons(i) <> "Not Used"
            MainTexts(i).Visible = Used
            MainButtons(i).Visible = Used
            EditorCombos(i).Visible = Used
            EditorLabels(i).Visible = Used
            If Used Then
                AnyUsed = True
                EditorLabels(i).Text = Name
                ' The data-log check box shows the name on one line.
                LogCheckBoxes(i).Text = Name.Replace(vbCrLf, " ").Replace(vbLf, " ").Replace(vbCr, " ")
                LogCheckBoxes(i).Visible = True
                DataLogSetup.EventGrpBx.Visible = True
            End If
        Next
        ControlMain.EventGrpBx.Visible = AnyUsed

        ' Each zone in use shows its name and process value on the panel, and each loop in use its
        ' setpoint, current setpoint and heat output, as F4SetupExit does for the F4.
        Dim ZoneButtons() As Object = {SetupInfoTemp.ZoneButton1, SetupInfoTemp.ZoneButton2, SetupInfoTemp.ZoneButton3, SetupInfoTemp.ZoneButton4}
        Dim ZoneNames() As Object = {SetupInfoTemp.ZoneName1, SetupInfoTemp.ZoneName2, SetupInfoTemp.ZoneName3, SetupInfoTemp.ZoneName4}
        Dim Loops() As Object = {SetupInfoTemp.Loop1, SetupInfoTemp.Loop2, SetupInfoTemp.Loop3, SetupInfoTemp.Loop4}
        For i As Integer = 0 To 3
            If ZoneButtons(i) = "YES" Then
                Choose(i + 1, ControlMain.Zone1Lbl, ControlMain.Zone2Lbl, ControlMain.Zone3Lbl, ControlMain.Zone4Lbl).Text = ZoneNames(i)
                Choose(i + 1, ControlMain.Zone1Lbl, ControlMain.Zone2Lbl, ControlMain.Zone3Lbl, ControlMain.Zone4Lbl).Visible = True
                Choose(i + 1, ControlMain.ZoneValue1, ControlMain.ZoneValue2, ControlMain.ZoneValue3, ControlMain.ZoneValue4).Visible = True
            End If
            If Loops(i) = "YES" Then
                For Each Shown As Control In Choose(i + 1, {ControlMain.SPLbl1, ControlMain.SPValue1, ControlMain.CurSPLbl1, ControlMain.CurSPValue1, ControlMain.PIDHeatLbl1, ControlMain.PIDHeatValue1},
                                                          {ControlMain.SPLbl2, ControlMain.SPValue2, ControlMain.CurSPLbl2, ControlMain.CurSPValue2, ControlMain.PIDHeatLbl2, ControlMain.PIDHeatValue2},
                                                          {ControlMain.SPLbl3, ControlMain.SPValue3, ControlMain.CurSPLbl3, ControlMain.CurSPValue3, ControlMain.PIDHeatLbl3, ControlMain.PIDHeatValue3},
                                                          {ControlMain.SPLbl4, ControlMain.SPValue4, ControlMain.CurSPLbl4, ControlMain.CurSPValue4, ControlMain.PIDHeatLbl4, ControlMain.PIDHeatValue4})
                    Shown.Visible = True
                Next
            End If
        Next
    End Sub

End Class
