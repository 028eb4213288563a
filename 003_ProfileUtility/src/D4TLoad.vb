' Fills the edit form with the current settings for twenty-four channels by copying values held in
' MainStartup.Menus into the matching controls of D4TSetupEdit. The single shared method Values
' does all the work and keeps no state of its own. Every value is read from MainStartup.Menus at
' call time, so those settings must already be loaded before it is called. The copy runs one way
' only: nothing on the form is written back here.
Imports System.Net.Sockets
Imports AxMBAXPLib

Public Class D4TLoad
    ''' <summary>
    ''' Each of the three blocks below maps setting N to the control with the same suffix N, so
    ''' channel 7's name, enable flag and unit all land on row 7 of the form. A new channel needs
    ''' one line in each block, and a mismatched suffix would show one channel's value on another
    ''' channel's row.
    ''' </summary>
    Public Shared Sub Values()
        'D4TSETUP DATA SET TO OBJECTS ON THE FORM
        D4TSetupEdit.NameTxBx1.Text = MainStartup.Menus.MonitorName1
        D4TSetupEdit.NameTxBx2.Text = MainStartup.Menus.MonitorName2
        D4TSetupEdit.NameTxBx3.Text = MainStartup.Menus.MonitorName3
        D4TSetupEdit.NameTxBx4.Text = MainStartup.Menus.MonitorName4
        D4TSetupEdit.NameTxBx5.Text = MainStartup.Menus.MonitorName5
        D4TSetupEdit.NameTxBx6.Text = MainStartup.Menus.MonitorName6
        D4TSetupEdit.NameTxBx7.Text = MainStartup.Menus.MonitorName7
        D4TSetupEdit.NameTxBx8.Text = MainStartup.Menus.MonitorName8
        D4TSetupEdit.NameTxBx9.Text = MainStartup.Menus.MonitorName9
        D4TSetupEdit.NameTxBx10.Text = MainStartup.Menus.MonitorName10
        D4TSetupEdit.NameTxBx11.Text = MainStartup.Menus.MonitorName11
        D4TSetupEdit.NameTxBx12.Text = MainStartup.Menus.MonitorName12
        D4TSetupEdit.NameTxBx13.Text = MainStartup.Menus.MonitorName13
        D4TSetupEdit.NameTxBx14.Text = MainStartup.Menus.MonitorName14
        D4TSetupEdit.NameTxBx15.Text = MainStartup.Menus.MonitorName15
        D4TSetupEdit.NameTxBx16.Text = MainStartup.Menus.MonitorName16
        D4TSetupEdit.NameTxBx17.Text = MainStartup.Menus.MonitorName17
        D4TSetupEdit.NameTxBx18.Text = MainStartup.Menus.MonitorName18
        D4TSetupEdit.NameTxBx19.Text = MainStartup.Menus.MonitorName19
        D4TSetupEdit.NameTxBx20.Text = MainStartup.Menus.MonitorName20
        D4TSetupEdit.NameTxBx21.Text = MainStartup.Menus.MonitorName21
        D4TSetupEdit.NameTxBx22.Text = MainStartup.Menus.MonitorName22
        D4TSetupEdit.NameTxBx23.Text = MainStartup.Menus.MonitorName23
        D4TSetupEdit.NameTxBx24.Text = MainStartup.Menus.MonitorName24
        ' Setting Checked raises CheckedChanged only when the state actually changes, so handlers
        ' on these boxes fire only for channels whose box starts in the other state.
        D4TSetupEdit.SensorCkBx1.Checked = MainStartup.Menus.D4TEnable1
        D4TSetupEdit.SensorCkBx2.Checked = MainStartup.Menus.D4TEnable2
        D4TSetupEdit.SensorCkBx3.Checked = MainStartup.Menus.D4TEnable3
        D4TSetupEdit.SensorCkBx4.Checked = MainStartup.Menus.D4TEnable4
        D4TSetupEdit.SensorCkBx5.Checked = MainStartup.Menus.D4TEnable5
        D4TSetupEdit.SensorCkBx6.Checked = MainStartup.Menus.D4TEnable6
        D4TSetupEdit.SensorCkBx7.Checked = MainStartup.Menus.D4TEnable7
        D4TSetupEdit.SensorCkBx8.Checked = MainStartup.Menus.D4TEnable8
        D4TSetupEdit.SensorCkBx9.Checked = MainStartup.Menus.D4TEnable9
        D4TSetupEdit.SensorCkBx10.Checked = MainStartup.Menus.D4TEnable10
        D4TSetupEdit.SensorCkBx11.Checked = MainStartup.Menus.D4TEnable11
        D4TSetupEdit.SensorCkBx12.Checked = MainStartup.Menus.D4TEnable12
        D4TSetupEdit.SensorCkBx13.Checked = MainStartup.Menus.D4TEnable13
        D4TSetupEdit.SensorCkBx14.Checked = MainStartup.Menus.D4TEnable14
        D4TSetupEdit.SensorCkBx15.Checked = MainStartup.Menus.D4TEnable15
        D4TSetupEdit.SensorCkBx16.Checked = MainStartup.Menus.D4TEnable16
        D4TSetupEdit.SensorCkBx17.Checked = MainStartup.Menus.D4TEnable17
        D4TSetupEdit.SensorCkBx18.Checked = MainStartup.Menus.D4TEnable18
        D4TSetupEdit.SensorCkBx19.Checked = MainStartup.Menus.D4TEnable19
        D4TSetupEdit.SensorCkBx20.Checked = MainStartup.Menus.D4TEnable20
        D4TSetupEdit.SensorCkBx21.Checked = MainStartup.Menus.D4TEnable21
        D4TSetupEdit.SensorCkBx22.Checked = MainStartup.Menus.D4TEnable22
        D4TSetupEdit.SensorCkBx23.Checked = MainStartup.Menus.D4TEnable23
        D4TSetupEdit.SensorCkBx24.Checked = MainStartup.Menus.D4TEnable24
        ' Units go in last. The blocks do not depend on each other, so their order only matters if
        ' a form event handler reads a control from a later block while an earlier block is being
        ' filled.
        D4TSetupEdit.UnitsTxBx1.Text = MainStartup.Menus.D4TUnit1
        D4TSetupEdit.UnitsTxBx2.Text = MainStartup.Menus.D4TUnit2
        D4TSetupEdit.UnitsTxBx3.Text = MainStartup.Menus.D4TUnit3
        D4TSetupEdit.UnitsTxBx4.Text = MainStartup.Menus.D4TUnit4
        D4TSetupEdit.UnitsTxBx5.Text = MainStartup.Menus.D4TUnit5
        D4TSetupEdit.UnitsTxBx6.Text = MainStartup.Menus.D4TUnit6
        D4TSetupEdit.UnitsTxBx7.Text = MainStartup.Menus.D4TUnit7
        D4TSetupEdit.UnitsTxBx8.Text = MainStartup.Menus.D4TUnit8
        D4TSetupEdit.UnitsTxBx9.Text = MainStartup.Menus.D4TUnit9
        D4TSetupEdit.UnitsTxBx10.Text = MainStartup.Menus.D4TUnit10
        D4TSetupEdit.UnitsTxBx11.Text = MainStartup.Menus.D4TUnit11
        D4TSetupEdit.UnitsTxBx12.Text = MainStartup.Menus.D4TUnit12
        D4TSetupEdit.UnitsTxBx13.Text = MainStartup.Menus.D4TUnit13
        D4TSetupEdit.UnitsTxBx14.Text = MainStartup.Menus.D4TUnit14
        D4TSetupEdit.UnitsTxBx15.Text = MainStartup.Menus.D4TUnit15
        D4TSetupEdit.UnitsTxBx16.Text = MainStartup.Menus.D4TUnit16
        D4TSetupEdit.UnitsTxBx17.Text = MainStartup.Menus.D4TUnit17
        D4TSetupEdit.UnitsTxBx18.Text = MainStartup.Menus.D4TUnit18
        D4TSetupEdit.UnitsTxBx19.Text = MainStartup.Menus.D4TUnit19
        D4TSetupEdit.UnitsTxBx20.Text = MainStartup.Menus.D4TUnit20
        D4TSetupEdit.UnitsTxBx21.Text = MainStartup.Menus.D4TUnit21
        D4TSetupEdit.UnitsTxBx22.Text = MainStartup.Menus.D4TUnit22
        D4TSetupEdit.UnitsTxBx23.Text = MainStartup.Menus.D4TUnit23
        D4TSetupEdit.UnitsTxBx24.Text = MainStartup.Menus.D4TUnit24
    End Sub


End Class
