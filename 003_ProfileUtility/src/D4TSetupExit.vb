''' <summary>
''' Copies the values a user entered in the D4TSetupEdit controls into a MenuMgr object, so that
''' those edits become part of the menu manager's settings. Save is the only entry point. It reads
''' the controls directly from D4TSetupEdit instead of taking them as arguments, so those controls
''' must still hold the user's entries when Save is called. Each of the 24 numbered rows maps one to
''' one onto the MenuMgr member with the same number, and no value is validated or converted on the
''' way.
''' </summary>
Public Class D4TSetupExit
    ''' <summary>
    ''' MenuMgrTemp is passed ByRef, so the assignments land on the caller's own variable. Nothing
    ''' here loops over the rows, so adding a row means adding a new control, a matching MenuMgr
    ''' member and one more line in each block below.
    ''' </summary>
    Public Shared Sub Save(ByRef MenuMgrTemp As MenuMgr)
        'assign the supplemental items to the menu manager class
        MenuMgrTemp.MonitorName1 = D4TSetupEdit.NameTxBx1.Text
        MenuMgrTemp.MonitorName2 = D4TSetupEdit.NameTxBx2.Text
        MenuMgrTemp.MonitorName3 = D4TSetupEdit.NameTxBx3.Text
        MenuMgrTemp.MonitorName4 = D4TSetupEdit.NameTxBx4.Text
        MenuMgrTemp.MonitorName5 = D4TSetupEdit.NameTxBx5.Text
        MenuMgrTemp.MonitorName6 = D4TSetupEdit.NameTxBx6.Text
        MenuMgrTemp.MonitorName7 = D4TSetupEdit.NameTxBx7.Text
        MenuMgrTemp.MonitorName8 = D4TSetupEdit.NameTxBx8.Text
        MenuMgrTemp.MonitorName9 = D4TSetupEdit.NameTxBx9.Text
        MenuMgrTemp.MonitorName10 = D4TSetupEdit.NameTxBx10.Text
        MenuMgrTemp.MonitorName11 = D4TSetupEdit.NameTxBx11.Text
        MenuMgrTemp.MonitorName12 = D4TSetupEdit.NameTxBx12.Text
        MenuMgrTemp.MonitorName13 = D4TSetupEdit.NameTxBx13.Text
        MenuMgrTemp.MonitorName14 = D4TSetupEdit.NameTxBx14.Text
        MenuMgrTemp.MonitorName15 = D4TSetupEdit.NameTxBx15.Text
        MenuMgrTemp.MonitorName16 = D4TSetupEdit.NameTxBx16.Text
        MenuMgrTemp.MonitorName17 = D4TSetupEdit.NameTxBx17.Text
        MenuMgrTemp.MonitorName18 = D4TSetupEdit.NameTxBx18.Text
        MenuMgrTemp.MonitorName19 = D4TSetupEdit.NameTxBx19.Text
        MenuMgrTemp.MonitorName20 = D4TSetupEdit.NameTxBx20.Text
        MenuMgrTemp.MonitorName21 = D4TSetupEdit.NameTxBx21.Text
        MenuMgrTemp.MonitorName22 = D4TSetupEdit.NameTxBx22.Text
        MenuMgrTemp.MonitorName23 = D4TSetupEdit.NameTxBx23.Text
        MenuMgrTemp.MonitorName24 = D4TSetupEdit.NameTxBx24.Text

        'assign the units to the menu manager class
        MenuMgrTemp.D4TUnit1 = D4TSetupEdit.UnitsTxBx1.Text
        ' Units are copied as raw text with no parsing or trimming, so D4TUnit1 to D4TUnit24
        ' receive exactly what each box shows, and any interpretation is left to the code that
        ' reads them.
        MenuMgrTemp.D4TUnit2 = D4TSetupEdit.UnitsTxBx2.Text
        MenuMgrTemp.D4TUnit3 = D4TSetupEdit.UnitsTxBx3.Text
        MenuMgrTemp.D4TUnit4 = D4TSetupEdit.UnitsTxBx4.Text
        MenuMgrTemp.D4TUnit5 = D4TSetupEdit.UnitsTxBx5.Text
        MenuMgrTemp.D4TUnit6 = D4TSetupEdit.UnitsTxBx6.Text
        MenuMgrTemp.D4TUnit7 = D4TSetupEdit.UnitsTxBx7.Text
        MenuMgrTemp.D4TUnit8 = D4TSetupEdit.UnitsTxBx8.Text
        MenuMgrTemp.D4TUnit9 = D4TSetupEdit.UnitsTxBx9.Text
        MenuMgrTemp.D4TUnit10 = D4TSetupEdit.UnitsTxBx10.Text
        MenuMgrTemp.D4TUnit11 = D4TSetupEdit.UnitsTxBx11.Text
        MenuMgrTemp.D4TUnit12 = D4TSetupEdit.UnitsTxBx12.Text
        MenuMgrTemp.D4TUnit13 = D4TSetupEdit.UnitsTxBx13.Text
        MenuMgrTemp.D4TUnit14 = D4TSetupEdit.UnitsTxBx14.Text
        MenuMgrTemp.D4TUnit15 = D4TSetupEdit.UnitsTxBx15.Text
        MenuMgrTemp.D4TUnit16 = D4TSetupEdit.UnitsTxBx16.Text
        MenuMgrTemp.D4TUnit17 = D4TSetupEdit.UnitsTxBx17.Text
        MenuMgrTemp.D4TUnit18 = D4TSetupEdit.UnitsTxBx18.Text
        MenuMgrTemp.D4TUnit19 = D4TSetupEdit.UnitsTxBx19.Text
        MenuMgrTemp.D4TUnit20 = D4TSetupEdit.UnitsTxBx20.Text
        MenuMgrTemp.D4TUnit21 = D4TSetupEdit.UnitsTxBx21.Text
        MenuMgrTemp.D4TUnit22 = D4TSetupEdit.UnitsTxBx22.Text
        MenuMgrTemp.D4TUnit23 = D4TSetupEdit.UnitsTxBx23.Text
        MenuMgrTemp.D4TUnit24 = D4TSetupEdit.UnitsTxBx24.Text

        'assign the sensor status to the menu manager class
        MenuMgrTemp.D4TEnable1 = D4TSetupEdit.SensorCkBx1.Checked
        ' Each enable flag takes the check box's Checked Boolean, so an unchecked box stores False
        ' for that slot and overwrites any earlier value.
        MenuMgrTemp.D4TEnable2 = D4TSetupEdit.SensorCkBx2.Checked
        MenuMgrTemp.D4TEnable3 = D4TSetupEdit.SensorCkBx3.Checked
        MenuMgrTemp.D4TEnable4 = D4TSetupEdit.SensorCkBx4.Checked
        MenuMgrTemp.D4TEnable5 = D4TSetupEdit.SensorCkBx5.Checked
        MenuMgrTemp.D4TEnable6 = D4TSetupEdit.SensorCkBx6.Checked
        MenuMgrTemp.D4TEnable7 = D4TSetupEdit.SensorCkBx7.Checked
        MenuMgrTemp.D4TEnable8 = D4TSetupEdit.SensorCkBx8.Checked
        MenuMgrTemp.D4TEnable9 = D4TSetupEdit.SensorCkBx9.Checked
        MenuMgrTemp.D4TEnable10 = D4TSetupEdit.SensorCkBx10.Checked
        MenuMgrTemp.D4TEnable11 = D4TSetupEdit.SensorCkBx11.Checked
        MenuMgrTemp.D4TEnable12 = D4TSetupEdit.SensorCkBx12.Checked
        MenuMgrTemp.D4TEnable13 = D4TSetupEdit.SensorCkBx13.Checked
        MenuMgrTemp.D4TEnable14 = D4TSetupEdit.SensorCkBx14.Checked
        MenuMgrTemp.D4TEnable15 = D4TSetupEdit.SensorCkBx15.Checked
        MenuMgrTemp.D4TEnable16 = D4TSetupEdit.SensorCkBx16.Checked
        MenuMgrTemp.D4TEnable17 = D4TSetupEdit.SensorCkBx17.Checked
        MenuMgrTemp.D4TEnable18 = D4TSetupEdit.SensorCkBx18.Checked
        MenuMgrTemp.D4TEnable19 = D4TSetupEdit.SensorCkBx19.Checked
        MenuMgrTemp.D4TEnable20 = D4TSetupEdit.SensorCkBx20.Checked
        MenuMgrTemp.D4TEnable21 = D4TSetupEdit.SensorCkBx21.Checked
        MenuMgrTemp.D4TEnable22 = D4TSetupEdit.SensorCkBx22.Checked
        MenuMgrTemp.D4TEnable23 = D4TSetupEdit.SensorCkBx23.Checked
        MenuMgrTemp.D4TEnable24 = D4TSetupEdit.SensorCkBx24.Checked

        'assign the scale factor
        MenuMgrTemp.InputScale = D4TSetupEdit.InputScaleCmBx.SelectedIndex

    End Sub
End Class
