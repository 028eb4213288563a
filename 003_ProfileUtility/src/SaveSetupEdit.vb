' Copies what the user entered on a setup editing form into a SetupInfo object. SaveValues handles
' the full SetupEdit form, covering event, output, variable, slot, units, read-only, digital input
' and limit fields, and also updates the Main1 form's cascade flags and limit labels. PMSaveValues
' does the same job for the smaller PMSetupEdit form, which has zones, alarms and a single limit.
' Both methods stamp SaveFlag with the current version first and wrap the whole copy in a Try
' whose Catch discards errors, so a failure midway leaves SetupInfoTemp partly updated. Neither
' method writes the object anywhere, so any persisting happens outside them.
Imports Profile
Imports Scan_CMD
Imports Profile.Command_Files
Imports Profile.ReadComPort

Public Class SaveSetupEdit

    ''' <summary>
    ''' Reads each control on Setup1 by name and assigns its Text, Checked or SelectedIndex to the
    ''' matching field of SetupInfoTemp, changing the object in place so the caller sees the result
    ''' through its own reference. Button captions such as OutButton and VarButton are saved as
    ''' text, so whatever label the form currently shows becomes the stored value.
    ''' </summary>
    Public Shared Sub SaveValues(SetupInfoTemp As SetupInfo, Setup1 As SetupEdit, ControlMain As Main1, ByRef ComPort As AxMBAXPLib.AxMbaxp)
        Dim Temp(3) As Integer
        Dim Temp3 As Integer = SetupInfoTemp.NetworkAddr
        ' Any exception, for example from a disposed control, jumps to the empty Catch. Fields
        ' assigned before the failing line keep their new values, later ones keep their old
        ' values, and the caller gets no signal.
        Try
            ' SaveFlag is set before any form value, so even a save that stops partway carries the
            ' current GlobalVariables.Version.
            SetupInfoTemp.SaveFlag = GlobalVariables.Version
            SetupInfoTemp.ProfileUsed = Setup1.ProfileCkBx.Checked
            SetupInfoTemp.CASInnerName1 = Setup1.InnerTxBx1.Text
            SetupInfoTemp.CASInnerName2 = Setup1.InnerTxBx2.Text
            ' Cascade flags flow the other way here: they are not read from the form but copied
            ' from SetupInfoTemp to ControlMain, so they reflect whatever CascadeUsed1 and
            ' CascadeUsed2 held before this call.
            ControlMain.Cascade1Used = SetupInfoTemp.CascadeUsed1
            ControlMain.Cascade2Used = SetupInfoTemp.CascadeUsed2
            SetupInfoTemp.EventText1 = Setup1.EventText1.Text
            SetupInfoTemp.EventText2 = Setup1.EventText2.Text
            SetupInfoTemp.EventText3 = Setup1.EventText3.Text
            SetupInfoTemp.EventText4 = Setup1.EventText4.Text
            SetupInfoTemp.EventText5 = Setup1.EventText5.Text
            SetupInfoTemp.EventText6 = Setup1.EventText6.Text
            SetupInfoTemp.EventText7 = Setup1.EventText7.Text
            SetupInfoTemp.EventText8 = Setup1.EventText8.Text
            SetupInfoTemp.F4tName = Setup1.F4TNameTxtBx.Text
            SetupInfoTemp.OutButton1 = Setup1.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup1.OutButton2.Text
            SetupInfoTemp.OutButton3 = Setup1.OutButton3.Text
            SetupInfoTemp.OutButton4 = Setup1.OutButton4.Text
            SetupInfoTemp.OutButton5 = Setup1.OutButton5.Text
            SetupInfoTemp.OutButton6 = Setup1.OutButton6.Text
            SetupInfoTemp.OutButton7 = Setup1.OutButton7.Text
            SetupInfoTemp.OutButton8 = Setup1.OutButton8.Text
            ' Variables 5 through 12 come in four parallel groups (type, text, read-only box,
            ' button caption) that share the same number suffix, so adding or removing one
            ' variable means touching all four groups.
            SetupInfoTemp.Var5Type = Setup1.Var5Type.Text
            SetupInfoTemp.Var6Type = Setup1.Var6Type.Text
            SetupInfoTemp.Var7Type = Setup1.Var7Type.Text
            SetupInfoTemp.Var8Type = Setup1.Var8Type.Text
            SetupInfoTemp.Var9Type = Setup1.Var9Type.Text
            SetupInfoTemp.Var10Type = Setup1.Var10Type.Text
            SetupInfoTemp.Var11Type = Setup1.Var11Type.Text
            SetupInfoTemp.Var12Type = Setup1.Var12Type.Text
            SetupInfoTemp.VarText5 = Setup1.VarText5.Text
            SetupInfoTemp.VarText6 = Setup1.VarText6.Text
            SetupInfoTemp.VarText7 = Setup1.VarText7.Text
            SetupInfoTemp.VarText8 = Setup1.VarText8.Text
            SetupInfoTemp.VarText9 = Setup1.VarText9.Text
            SetupInfoTemp.VarText10 = Setup1.VarText10.Text
            SetupInfoTemp.VarText11 = Setup1.VarText11.Text
            SetupInfoTemp.VarText12 = Setup1.VarText12.Text
            ' SelectedIndex is stored as a position, not as the item text; with nothing selected
            ' the ComboBox returns -1, and that -1 is saved unchanged. Reordering the combo's
            ' items would change what previously saved values mean.
            SetupInfoTemp.AnalogScale = Setup1.AnalogScaleCmBx.SelectedIndex
            SetupInfoTemp.InputScale = Setup1.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.VarReadOnlyCkBx5 = Setup1.ReadOnlyCkBx5.Checked
            SetupInfoTemp.VarReadOnlyCkBx6 = Setup1.ReadOnlyCkBx6.Checked
            SetupInfoTemp.VarReadOnlyCkBx7 = Setup1.ReadOnlyCkBx7.Checked
            SetupInfoTemp.VarReadOnlyCkBx8 = Setup1.ReadOnlyCkBx8.Checked
            SetupInfoTemp.VarReadOnlyCkBx9 = Setup1.ReadOnlyCkBx9.Checked
            SetupInfoTemp.VarReadOnlyCkBx10 = Setup1.ReadOnlyCkBx10.Checked
            SetupInfoTemp.VarReadOnlyCkBx11 = Setup1.ReadOnlyCkBx11.Checked
            SetupInfoTemp.VarReadOnlyCkBx12 = Setup1.ReadOnlyCkBx12.Checked
            SetupInfoTemp.VarButton5 = Setup1.VarButton5.Text
            SetupInfoTemp.VarButton6 = Setup1.VarButton6.Text
            SetupInfoTemp.VarButton7 = Setup1.VarButton7.Text
            SetupInfoTemp.VarButton8 = Setup1.VarButton8.Text
            SetupInfoTemp.VarButton9 = Setup1.VarButton9.Text
            SetupInfoTemp.VarButton10 = Setup1.VarButton10.Text
            SetupInfoTemp.VarButton11 = Setup1.VarButton11.Text
            SetupInfoTemp.VarButton12 = Setup1.VarButton12.Text
            ' Slot fields form a grid named by two digits, the first 1 to 6 and the second 1 to 4,
            ' giving 24 entries. SlotCkBx, SlotTxBx and Units reuse the same suffixes, so
            ' SlotCkBx23, SlotTxBx23 and Units23 line up with each other.
            SetupInfoTemp.SlotCkBx11 = Setup1.SlotCkBx11.Checked
            SetupInfoTemp.SlotCkBx12 = Setup1.SlotCkBx12.Checked
            SetupInfoTemp.SlotCkBx13 = Setup1.SlotCkBx13.Checked
            SetupInfoTemp.SlotCkBx14 = Setup1.SlotCkBx14.Checked
            SetupInfoTemp.SlotCkBx21 = Setup1.SlotCkBx21.Checked
            SetupInfoTemp.SlotCkBx22 = Setup1.SlotCkBx22.Checked
            SetupInfoTemp.SlotCkBx23 = Setup1.SlotCkBx23.Checked
            SetupInfoTemp.SlotCkBx24 = Setup1.SlotCkBx24.Checked
            SetupInfoTemp.SlotCkBx31 = Setup1.SlotCkBx31.Checked
            SetupInfoTemp.SlotCkBx32 = Setup1.SlotCkBx32.Checked
            SetupInfoTemp.SlotCkBx33 = Setup1.SlotCkBx33.Checked
            SetupInfoTemp.SlotCkBx34 = Setup1.SlotCkBx34.Checked
            SetupInfoTemp.SlotCkBx41 = Setup1.SlotCkBx41.Checked
            SetupInfoTemp.SlotCkBx42 = Setup1.SlotCkBx42.Checked
            SetupInfoTemp.SlotCkBx43 = Setup1.SlotCkBx43.Checked
            SetupInfoTemp.SlotCkBx44 = Setup1.SlotCkBx44.Checked
            SetupInfoTemp.SlotCkBx51 = Setup1.SlotCkBx51.Checked
            SetupInfoTemp.SlotCkBx52 = Setup1.SlotCkBx52.Checked
            SetupInfoTemp.SlotCkBx53 = Setup1.SlotCkBx53.Checked
            SetupInfoTemp.SlotCkBx54 = Setup1.SlotCkBx54.Checked
            SetupInfoTemp.SlotCkBx61 = Setup1.SlotCkBx61.Checked
            SetupInfoTemp.SlotCkBx62 = Setup1.SlotCkBx62.Checked
            SetupInfoTemp.SlotCkBx63 = Setup1.SlotCkBx63.Checked
            SetupInfoTemp.SlotCkBx64 = Setup1.SlotCkBx64.Checked
            SetupInfoTemp.SlotTxBx11 = Setup1.SlotTxBx11.Text
            SetupInfoTemp.SlotTxBx12 = Setup1.SlotTxBx12.Text
            SetupInfoTemp.SlotTxBx13 = Setup1.SlotTxBx13.Text
            SetupInfoTemp.SlotTxBx14 = Setup1.SlotTxBx14.Text
            SetupInfoTemp.SlotTxBx21 = Setup1.SlotTxBx21.Text
            SetupInfoTemp.SlotTxBx22 = Setup1.SlotTxBx22.Text
            SetupInfoTemp.SlotTxBx23 = Setup1.SlotTxBx23.Text
            SetupInfoTemp.SlotTxBx24 = Setup1.SlotTxBx24.Text
            SetupInfoTemp.SlotTxBx31 = Setup1.SlotTxBx31.Text
            SetupInfoTemp.SlotTxBx32 = Setup1.SlotTxBx32.Text
            SetupInfoTemp.SlotTxBx33 = Setup1.SlotTxBx33.Text
            SetupInfoTemp.SlotTxBx34 = Setup1.SlotTxBx34.Text
            SetupInfoTemp.SlotTxBx41 = Setup1.SlotTxBx41.Text
            SetupInfoTemp.SlotTxBx42 = Setup1.SlotTxBx42.Text
            SetupInfoTemp.SlotTxBx43 = Setup1.SlotTxBx43.Text
            SetupInfoTemp.SlotTxBx44 = Setup1.SlotTxBx44.Text
            SetupInfoTemp.SlotTxBx51 = Setup1.SlotTxBx51.Text
            SetupInfoTemp.SlotTxBx52 = Setup1.SlotTxBx52.Text
            SetupInfoTemp.SlotTxBx53 = Setup1.SlotTxBx53.Text
            SetupInfoTemp.SlotTxBx54 = Setup1.SlotTxBx54.Text
            SetupInfoTemp.SlotTxBx61 = Setup1.SlotTxBx61.Text
            SetupInfoTemp.SlotTxBx62 = Setup1.SlotTxBx62.Text
            SetupInfoTemp.SlotTxBx63 = Setup1.SlotTxBx63.Text
            SetupInfoTemp.SlotTxBx64 = Setup1.SlotTxBx64.Text

            SetupInfoTemp.Units11 = Setup1.Units11.Text
            SetupInfoTemp.Units12 = Setup1.Units12.Text
            SetupInfoTemp.Units13 = Setup1.Units13.Text
            SetupInfoTemp.Units14 = Setup1.Units14.Text
            SetupInfoTemp.Units21 = Setup1.Units21.Text
            SetupInfoTemp.Units22 = Setup1.Units22.Text
            SetupInfoTemp.Units23 = Setup1.Units23.Text
            SetupInfoTemp.Units24 = Setup1.Units24.Text
            SetupInfoTemp.Units31 = Setup1.Units31.Text
            SetupInfoTemp.Units32 = Setup1.Units32.Text
            SetupInfoTemp.Units33 = Setup1.Units33.Text
            SetupInfoTemp.Units34 = Setup1.Units34.Text
            SetupInfoTemp.Units41 = Setup1.Units41.Text
            SetupInfoTemp.Units42 = Setup1.Units42.Text
            SetupInfoTemp.Units43 = Setup1.Units43.Text
            SetupInfoTemp.Units44 = Setup1.Units44.Text
            SetupInfoTemp.Units51 = Setup1.Units51.Text
            SetupInfoTemp.Units52 = Setup1.Units52.Text
            SetupInfoTemp.Units53 = Setup1.Units53.Text
            SetupInfoTemp.Units54 = Setup1.Units54.Text
            SetupInfoTemp.Units61 = Setup1.Units61.Text
            SetupInfoTemp.Units62 = Setup1.Units62.Text
            SetupInfoTemp.Units63 = Setup1.Units63.Text
            SetupInfoTemp.Units64 = Setup1.Units64.Text
            ' ReadOnly1 to ReadOnly8 are a separate group from VarReadOnlyCkBx5 to
            ' VarReadOnlyCkBx12 above, even though the numbers 5 to 8 appear in both.
            SetupInfoTemp.ReadOnly1 = Setup1.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup1.ReadOnly2.Checked
            SetupInfoTemp.ReadOnly3 = Setup1.ReadOnly3.Checked
            SetupInfoTemp.ReadOnly4 = Setup1.ReadOnly4.Checked
            SetupInfoTemp.ReadOnly5 = Setup1.ReadOnly5.Checked
            SetupInfoTemp.ReadOnly6 = Setup1.ReadOnly6.Checked
            SetupInfoTemp.ReadOnly7 = Setup1.ReadOnly7.Checked
            SetupInfoTemp.ReadOnly8 = Setup1.ReadOnly8.Checked
            SetupInfoTemp.DigitalInTxBx1 = Setup1.DigitalInTxBx1.Text
            SetupInfoTemp.DigitalInTxBx2 = Setup1.DigitalInTxBx2.Text
            SetupInfoTemp.DigitalInTxBx3 = Setup1.DigitalInTxBx3.Text
            SetupInfoTemp.DigitalInTxBx4 = Setup1.DigitalInTxBx4.Text

            SetupInfoTemp.LimitName1 = Setup1.LimitTxBx1.Text
            SetupInfoTemp.LimitName2 = Setup1.LimitTxBx2.Text

            ' Besides being saved, the limit names are pushed onto the main form's labels at once,
            ' so the main screen shows them without reloading SetupInfo.
            ControlMain.Limit1Lbl.Text = Setup1.LimitTxBx1.Text
            ControlMain.Limit2Lbl.Text = Setup1.LimitTxBx2.Text

            SetupInfoTemp.InputScale = Setup1.InputScaleCmBx.SelectedIndex
            SetupInfoTemp.AnalogScale = Setup1.AnalogScaleCmBx.SelectedIndex

            ' Only FastColor1 is tested. Defaults for all four colors are filled in just when it
            ' is Nothing, so a record that already has colors keeps them, and one with FastColor1
            ' set but the others Nothing leaves those others Nothing.
            If SetupInfoTemp.FastColor1 Is Nothing Then
                SetupInfoTemp.FastColor1 = ColorToString.Convert(Color.DarkBlue)
                SetupInfoTemp.FastColor2 = ColorToString.Convert(Color.DarkGreen)
                SetupInfoTemp.FastColor3 = ColorToString.Convert(Color.DarkRed)
                SetupInfoTemp.FastColor4 = ColorToString.Convert(Color.DarkSeaGreen)
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Counterpart of SaveValues for the PMSetupEdit form, which carries two events, two outputs,
    ''' four alarms, two zones and one limit. It writes Unit1 and Unit2 instead of the Units grid,
    ''' and any SetupInfoTemp field not assigned here keeps whatever it already held.
    ''' </summary>
    Public Shared Sub PMSaveValues(SetupInfoTemp As SetupInfo, Setup1 As PMSetupEdit, ControlMain As Main1)
        ' Follows the same pattern as SaveValues: the version stamp comes first, and the empty
        ' Catch leaves a partly copied record if an error occurs.
        Try
            SetupInfoTemp.SaveFlag = GlobalVariables.Version
            SetupInfoTemp.ProfileUsed = Setup1.ProfileCkBx.Checked
            SetupInfoTemp.EventText1 = Setup1.EventText1.Text
            SetupInfoTemp.EventText2 = Setup1.EventText2.Text
            SetupInfoTemp.OutButton1 = Setup1.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup1.OutButton2.Text
            SetupInfoTemp.AlarmText1 = Setup1.AlarmText1.Text
            SetupInfoTemp.AlarmText2 = Setup1.AlarmText2.Text
            SetupInfoTemp.AlarmText3 = Setup1.AlarmText3.Text
            SetupInfoTemp.AlarmText4 = Setup1.AlarmText4.Text
            SetupInfoTemp.AlarmButton1 = Setup1.AlarmButton1.Text
            SetupInfoTemp.AlarmButton2 = Setup1.AlarmButton2.Text
            SetupInfoTemp.AlarmButton3 = Setup1.AlarmButton3.Text
            SetupInfoTemp.AlarmButton4 = Setup1.AlarmButton4.Text

            SetupInfoTemp.OutButton1 = Setup1.OutButton1.Text
            SetupInfoTemp.OutButton2 = Setup1.OutButton2.Text

            ' Zone fields are taken from differently named controls (NameTxBx, SensorPresentBtn);
            ' the sensor button's current caption is what gets stored as ZoneButton.
            SetupInfoTemp.ZoneName1 = Setup1.NameTxBx1.Text
            SetupInfoTemp.ZoneName2 = Setup1.NameTxBx2.Text
            SetupInfoTemp.ZoneButton1 = Setup1.SensorPresentBtn1.Text
            SetupInfoTemp.ZoneButton2 = Setup1.SensorPresentBtn2.Text

            ' Loop selections are saved as indexes, and are -1 when no loop is chosen.
            SetupInfoTemp.ZoneLoopComboBox1 = Setup1.LoopCmboBx1.SelectedIndex
            SetupInfoTemp.ZoneLoopComboBox2 = Setup1.LoopCmboBx2.SelectedIndex

            SetupInfoTemp.LimitName1 = Setup1.LimitTxBx1.Text

            ' LimitButton1 likewise stores the button caption. This form has only one limit, so
            ' LimitName2 is left unchanged.
            SetupInfoTemp.LimitButton1 = Setup1.LimitBtn1.Text
            SetupInfoTemp.Unit1 = Setup1.UnitsTxBx1.Text
            SetupInfoTemp.Unit2 = Setup1.UnitsTxBx2.Text
            SetupInfoTemp.ReadOnly1 = Setup1.ReadOnly1.Checked
            SetupInfoTemp.ReadOnly2 = Setup1.ReadOnly2.Checked

        Catch ex As Exception

        End Try
    End Sub

End Class
