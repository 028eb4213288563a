''' <summary>
''' Moves monitor settings between the setup controls, a MenuMgr passed in by the caller, and the
''' shared MainStartup.Menus object. D4TSaveValues fills the passed MenuMgr with 24 names, units and
''' enable flags from the D4TSetup controls. It derives the pen flags from those enable flags and
''' gives each monitor a fixed color, both in MenuMgr and on the matching MonitorValues label.
''' SaveMemory separately copies addresses, names 1 to 16 and the channel and network fields from a
''' MenuMgr into MainStartup.Menus. Neither method calls the other, so the caller decides whether a
''' filled MenuMgr is committed.
''' </summary>
Public Class MonitorAddress
    '
    '  Save Monitor address for each tab in menus - based on selection "D4T"
    '
    Public Shared Sub D4TSaveValues(ByVal MenuMgrTemp As MenuMgr)

        ' Names 1 to 24 map one to one onto NameTxBx1 to NameTxBx24, and the text is copied as
        ' typed with no trimming or validation, so an empty box gives an empty name. Adding a
        ' monitor means adding a control, a MenuMgr property and a line in each block below.
        MenuMgrTemp.MonitorName1 = D4TSetup.NameTxBx1.Text
        MenuMgrTemp.MonitorName2 = D4TSetup.NameTxBx2.Text
        MenuMgrTemp.MonitorName3 = D4TSetup.NameTxBx3.Text
        MenuMgrTemp.MonitorName4 = D4TSetup.NameTxBx4.Text
        MenuMgrTemp.MonitorName5 = D4TSetup.NameTxBx5.Text
        MenuMgrTemp.MonitorName6 = D4TSetup.NameTxBx6.Text
        MenuMgrTemp.MonitorName7 = D4TSetup.NameTxBx7.Text
        MenuMgrTemp.MonitorName8 = D4TSetup.NameTxBx8.Text
        MenuMgrTemp.MonitorName9 = D4TSetup.NameTxBx9.Text
        MenuMgrTemp.MonitorName10 = D4TSetup.NameTxBx10.Text
        MenuMgrTemp.MonitorName11 = D4TSetup.NameTxBx11.Text
        MenuMgrTemp.MonitorName12 = D4TSetup.NameTxBx12.Text
        MenuMgrTemp.MonitorName13 = D4TSetup.NameTxBx13.Text
        MenuMgrTemp.MonitorName14 = D4TSetup.NameTxBx14.Text
        MenuMgrTemp.MonitorName15 = D4TSetup.NameTxBx15.Text
        MenuMgrTemp.MonitorName16 = D4TSetup.NameTxBx16.Text
        MenuMgrTemp.MonitorName17 = D4TSetup.NameTxBx17.Text
        MenuMgrTemp.MonitorName18 = D4TSetup.NameTxBx18.Text
        MenuMgrTemp.MonitorName19 = D4TSetup.NameTxBx19.Text
        MenuMgrTemp.MonitorName20 = D4TSetup.NameTxBx20.Text
        MenuMgrTemp.MonitorName21 = D4TSetup.NameTxBx21.Text
        MenuMgrTemp.MonitorName22 = D4TSetup.NameTxBx22.Text
        MenuMgrTemp.MonitorName23 = D4TSetup.NameTxBx23.Text
        MenuMgrTemp.MonitorName24 = D4TSetup.NameTxBx24.Text

        ' Units follow the same one-to-one numbering as the names, so UnitsTxBxN feeds D4TUnitN,
        ' and empty text is stored as is.
        MenuMgrTemp.D4TUnit1 = D4TSetup.UnitsTxBx1.Text
        MenuMgrTemp.D4TUnit2 = D4TSetup.UnitsTxBx2.Text
        MenuMgrTemp.D4TUnit3 = D4TSetup.UnitsTxBx3.Text
        MenuMgrTemp.D4TUnit4 = D4TSetup.UnitsTxBx4.Text
        MenuMgrTemp.D4TUnit5 = D4TSetup.UnitsTxBx5.Text
        MenuMgrTemp.D4TUnit6 = D4TSetup.UnitsTxBx6.Text
        MenuMgrTemp.D4TUnit7 = D4TSetup.UnitsTxBx7.Text
        MenuMgrTemp.D4TUnit8 = D4TSetup.UnitsTxBx8.Text
        MenuMgrTemp.D4TUnit9 = D4TSetup.UnitsTxBx9.Text
        MenuMgrTemp.D4TUnit10 = D4TSetup.UnitsTxBx10.Text
        MenuMgrTemp.D4TUnit11 = D4TSetup.UnitsTxBx11.Text
        MenuMgrTemp.D4TUnit12 = D4TSetup.UnitsTxBx12.Text
        MenuMgrTemp.D4TUnit13 = D4TSetup.UnitsTxBx13.Text
        MenuMgrTemp.D4TUnit14 = D4TSetup.UnitsTxBx14.Text
        MenuMgrTemp.D4TUnit15 = D4TSetup.UnitsTxBx15.Text
        MenuMgrTemp.D4TUnit16 = D4TSetup.UnitsTxBx16.Text
        MenuMgrTemp.D4TUnit17 = D4TSetup.UnitsTxBx17.Text
        MenuMgrTemp.D4TUnit18 = D4TSetup.UnitsTxBx18.Text
        MenuMgrTemp.D4TUnit19 = D4TSetup.UnitsTxBx19.Text
        MenuMgrTemp.D4TUnit20 = D4TSetup.UnitsTxBx20.Text
        MenuMgrTemp.D4TUnit21 = D4TSetup.UnitsTxBx21.Text
        MenuMgrTemp.D4TUnit22 = D4TSetup.UnitsTxBx22.Text
        MenuMgrTemp.D4TUnit23 = D4TSetup.UnitsTxBx23.Text
        MenuMgrTemp.D4TUnit24 = D4TSetup.UnitsTxBx24.Text

        ' Every enable flag must be set before the pen loop after this block, which reads each
        ' D4TEnableN back from MenuMgrTemp by name. That loop turns monitor index m (0 to 23) into
        ' pen row m \ 4 + 1 and column m Mod 4 + 1. So m = 0 gives AinPenCkBx11, and m = 5 gives
        ' row 2, column 2, sending D4TEnable6 to AinPenCkBx22. Finally, m = 23 gives AinPenCkBx64.
        MenuMgrTemp.D4TEnable1 = D4TSetup.SensorCkBx1.Checked
        MenuMgrTemp.D4TEnable2 = D4TSetup.SensorCkBx2.Checked
        MenuMgrTemp.D4TEnable3 = D4TSetup.SensorCkBx3.Checked
        MenuMgrTemp.D4TEnable4 = D4TSetup.SensorCkBx4.Checked
        MenuMgrTemp.D4TEnable5 = D4TSetup.SensorCkBx5.Checked
        MenuMgrTemp.D4TEnable6 = D4TSetup.SensorCkBx6.Checked
        MenuMgrTemp.D4TEnable7 = D4TSetup.SensorCkBx7.Checked
        MenuMgrTemp.D4TEnable8 = D4TSetup.SensorCkBx8.Checked
        MenuMgrTemp.D4TEnable9 = D4TSetup.SensorCkBx9.Checked
        MenuMgrTemp.D4TEnable10 = D4TSetup.SensorCkBx10.Checked
        MenuMgrTemp.D4TEnable11 = D4TSetup.SensorCkBx11.Checked
        MenuMgrTemp.D4TEnable12 = D4TSetup.SensorCkBx12.Checked
        MenuMgrTemp.D4TEnable13 = D4TSetup.SensorCkBx13.Checked
        MenuMgrTemp.D4TEnable14 = D4TSetup.SensorCkBx14.Checked
        MenuMgrTemp.D4TEnable15 = D4TSetup.SensorCkBx15.Checked
        MenuMgrTemp.D4TEnable16 = D4TSetup.SensorCkBx16.Checked
        MenuMgrTemp.D4TEnable17 = D4TSetup.SensorCkBx17.Checked
        MenuMgrTemp.D4TEnable18 = D4TSetup.SensorCkBx18.Checked
        MenuMgrTemp.D4TEnable19 = D4TSetup.SensorCkBx19.Checked
        MenuMgrTemp.D4TEnable20 = D4TSetup.SensorCkBx20.Checked
        MenuMgrTemp.D4TEnable21 = D4TSetup.SensorCkBx21.Checked
        MenuMgrTemp.D4TEnable22 = D4TSetup.SensorCkBx22.Checked
        MenuMgrTemp.D4TEnable23 = D4TSetup.SensorCkBx23.Checked
        ' The pen loop uses late-bound CallByName with names built as strings, so a renamed or
        ' missing AinPenCkBx or D4TEnable property fails only at run time, after these flags are
        ' already stored.
        MenuMgrTemp.D4TEnable24 = D4TSetup.SensorCkBx24.Checked
        ' Each monitor in use is trended: InitMonitor.Graph puts it on the chart by its enable flag,
        ' and StartD4T.Graph then shows it by its pen (AinPenCkBx11 for monitor 1 ... 64 for 24).
        For m As Integer = 0 To 23 : CallByName(MenuMgrTemp, "AinPenCkBx" & (m \ 4 + 1) & (m Mod 4 + 1), CallType.Let, CallByName(MenuMgrTemp, "D4TEnable" & (m + 1), CallType.Get)) : Next

        '  Monitor Values Color is Blue
        MenuMgrTemp.ColorM1 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Blue)
        ' Each monitor gets a fixed color whatever its enable flag. The string form from
        ' ColorToString goes into MenuMgrTemp, and the same Color goes straight onto the value
        ' label, so the display changes at once. Labels use the pens' row and column numbering, so
        ' monitor 1 is ValueLbl11 and monitor 5 is ValueLbl21.
        MonitorValues.ValueLbl11.ForeColor = System.Drawing.Color.Blue

        '  Monitor Values Color is Red
        MenuMgrTemp.ColorM2 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Red)
        MonitorValues.ValueLbl12.ForeColor = System.Drawing.Color.Red

        '  Monitor Values Color is DarkGreen
        MenuMgrTemp.ColorM3 = profile.Utility.ColorToString.Convert(System.Drawing.Color.DarkGreen)
        MonitorValues.ValueLbl13.ForeColor = System.Drawing.Color.DarkGreen

        '  Monitor Values Color is ForestGreen
        MenuMgrTemp.ColorM4 = profile.Utility.ColorToString.Convert(System.Drawing.Color.ForestGreen)
        MonitorValues.ValueLbl14.ForeColor = System.Drawing.Color.ForestGreen

        '  Monitor Values Color is DarkRed
        MenuMgrTemp.ColorM5 = profile.Utility.ColorToString.Convert(System.Drawing.Color.DarkRed)
        ' Row 2 starts here: for monitor 5, (5 - 1) \ 4 + 1 = 2 and (5 - 1) Mod 4 + 1 = 1, hence
        ' ValueLbl21.
        MonitorValues.ValueLbl21.ForeColor = System.Drawing.Color.DarkRed

        '  Monitor Values Color is Purple
        MenuMgrTemp.ColorM6 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Purple)
        MonitorValues.ValueLbl22.ForeColor = System.Drawing.Color.Purple

        '  Monitor Values Color is Salmon
        MenuMgrTemp.ColorM7 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Salmon)
        MonitorValues.ValueLbl23.ForeColor = System.Drawing.Color.Salmon

        '  Monitor Values Color is Violet
        MenuMgrTemp.ColorM8 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Violet)
        MonitorValues.ValueLbl24.ForeColor = System.Drawing.Color.Violet

        '  Monitor Values Color is LimeGreen
        MenuMgrTemp.ColorM9 = profile.Utility.ColorToString.Convert(System.Drawing.Color.LimeGreen)
        MonitorValues.ValueLbl31.ForeColor = System.Drawing.Color.LimeGreen

        '  Monitor Values Color is Chocolate
        MenuMgrTemp.ColorM10 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Chocolate)
        MonitorValues.ValueLbl32.ForeColor = System.Drawing.Color.Chocolate

        '  Monitor Values Color is Green
        MenuMgrTemp.ColorM11 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Green)
        MonitorValues.ValueLbl33.ForeColor = System.Drawing.Color.Green

        '  Monitor Values Color is Navy
        MenuMgrTemp.ColorM12 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Navy)
        MonitorValues.ValueLbl34.ForeColor = System.Drawing.Color.Navy

        '  Monitor Values Color is Orange
        MenuMgrTemp.ColorM13 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Orange)
        ' Monitor 13 opens row 4, and rows 1 to 4 carry the 16 different colors used for monitors
        ' 1 to 16.
        MonitorValues.ValueLbl41.ForeColor = System.Drawing.Color.Orange

        '  Monitor Values Color is Black
        MenuMgrTemp.ColorM14 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Black)
        MonitorValues.ValueLbl42.ForeColor = System.Drawing.Color.Black

        '  Monitor Values Color is LightSalmon
        MenuMgrTemp.ColorM15 = profile.Utility.ColorToString.Convert(System.Drawing.Color.LightSalmon)
        MonitorValues.ValueLbl43.ForeColor = System.Drawing.Color.LightSalmon

        '  Monitor Values Color is Maroon
        MenuMgrTemp.ColorM16 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Maroon)
        MonitorValues.ValueLbl44.ForeColor = System.Drawing.Color.Maroon

        ' Monitor Values Color is Blue (for line 11)
        MenuMgrTemp.ColorM17 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Blue)
        ' From monitor 17 the palette restarts, so monitors 17 to 24 repeat the colors of monitors
        ' 1 to 8 in the same order, and monitor n and n + 16 share a color. Changing one of the
        ' first eight colors needs the matching change here to keep that pairing.
        MonitorValues.ValueLbl51.ForeColor = System.Drawing.Color.Blue

        '  Monitor Values Color is Red (for Line 12)
        MenuMgrTemp.ColorM18 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Red)
        MonitorValues.ValueLbl52.ForeColor = System.Drawing.Color.Red

        '  Monitor Values Color is DarkGreen (for Line 13)
        MenuMgrTemp.ColorM19 = profile.Utility.ColorToString.Convert(System.Drawing.Color.DarkGreen)
        MonitorValues.ValueLbl53.ForeColor = System.Drawing.Color.DarkGreen

        '  Monitor Values Color is ForestGreen (for Line 14)
        MenuMgrTemp.ColorM20 = profile.Utility.ColorToString.Convert(System.Drawing.Color.ForestGreen)
        MonitorValues.ValueLbl54.ForeColor = System.Drawing.Color.ForestGreen

        '  Monitor Values Color is DarkRed (for Line 21)
        MenuMgrTemp.ColorM21 = profile.Utility.ColorToString.Convert(System.Drawing.Color.DarkRed)
        MonitorValues.ValueLbl61.ForeColor = System.Drawing.Color.DarkRed

        '  Monitor Values Color is Purple (for Line 22)
        MenuMgrTemp.ColorM22 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Purple)
        MonitorValues.ValueLbl62.ForeColor = System.Drawing.Color.Purple

        '  Monitor Values Color is Salmon (for Line 23)
        MenuMgrTemp.ColorM23 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Salmon)
        MonitorValues.ValueLbl63.ForeColor = System.Drawing.Color.Salmon

        '  Monitor Values Color is Violet (for Line 24)
        MenuMgrTemp.ColorM24 = profile.Utility.ColorToString.Convert(System.Drawing.Color.Violet)
        ' Monitor 24 is the last label, ValueLbl64, matching the last pen, AinPenCkBx64.
        MonitorValues.ValueLbl64.ForeColor = System.Drawing.Color.Violet
        ' ValueLbl11 gets Blue a second time, the same color set for monitor 1 at the start of
        ' this block, so it ends Blue either way.
        MonitorValues.ValueLbl11.ForeColor = System.Drawing.Color.Blue

    End Sub

    ''' <summary>
    ''' Copies monitor settings from the passed MenuMgr into the shared MainStartup.Menus, so edits
    ''' to a MenuMgr are not seen there until this runs. Only addresses and names 1 to 16 are
    ''' copied, plus channel, device, network address and tab name. Units, enable flags, pens,
    ''' colors and names 17 to 24 stay in the passed MenuMgr. A Nothing argument throws
    ''' NullReferenceException on the first read.
    ''' </summary>
    Public Shared Sub SaveMemory(ByVal MenuMgrTemp As MenuMgr)

        '  Save Monitor Address
        MainStartup.Menus.MonitorAddr1 = MenuMgrTemp.MonitorAddr1
        ' Addresses are copied one by one with no range check, and address N always lands in
        ' address N of MainStartup.Menus.
        MainStartup.Menus.MonitorAddr2 = MenuMgrTemp.MonitorAddr2
        MainStartup.Menus.MonitorAddr3 = MenuMgrTemp.MonitorAddr3
        MainStartup.Menus.MonitorAddr4 = MenuMgrTemp.MonitorAddr4
        MainStartup.Menus.MonitorAddr5 = MenuMgrTemp.MonitorAddr5
        MainStartup.Menus.MonitorAddr6 = MenuMgrTemp.MonitorAddr6
        MainStartup.Menus.MonitorAddr7 = MenuMgrTemp.MonitorAddr7
        MainStartup.Menus.MonitorAddr8 = MenuMgrTemp.MonitorAddr8
        MainStartup.Menus.MonitorAddr9 = MenuMgrTemp.MonitorAddr9
        MainStartup.Menus.MonitorAddr10 = MenuMgrTemp.MonitorAddr10
        MainStartup.Menus.MonitorAddr11 = MenuMgrTemp.MonitorAddr11
        MainStartup.Menus.MonitorAddr12 = MenuMgrTemp.MonitorAddr12
        MainStartup.Menus.MonitorAddr13 = MenuMgrTemp.MonitorAddr13
        MainStartup.Menus.MonitorAddr14 = MenuMgrTemp.MonitorAddr14
        MainStartup.Menus.MonitorAddr15 = MenuMgrTemp.MonitorAddr15
        MainStartup.Menus.MonitorAddr16 = MenuMgrTemp.MonitorAddr16

        '  Save Monitor Name
        MainStartup.Menus.MonitorName1 = MenuMgrTemp.MonitorName1
        MainStartup.Menus.MonitorName2 = MenuMgrTemp.MonitorName2
        MainStartup.Menus.MonitorName3 = MenuMgrTemp.MonitorName3
        MainStartup.Menus.MonitorName4 = MenuMgrTemp.MonitorName4
        MainStartup.Menus.MonitorName5 = MenuMgrTemp.MonitorName5
        MainStartup.Menus.MonitorName6 = MenuMgrTemp.MonitorName6
        MainStartup.Menus.MonitorName7 = MenuMgrTemp.MonitorName7
        MainStartup.Menus.MonitorName8 = MenuMgrTemp.MonitorName8
        MainStartup.Menus.MonitorName9 = MenuMgrTemp.MonitorName9
        MainStartup.Menus.MonitorName10 = MenuMgrTemp.MonitorName10
        MainStartup.Menus.MonitorName11 = MenuMgrTemp.MonitorName11
        MainStartup.Menus.MonitorName12 = MenuMgrTemp.MonitorName12
        MainStartup.Menus.MonitorName13 = MenuMgrTemp.MonitorName13
        MainStartup.Menus.MonitorName14 = MenuMgrTemp.MonitorName14
        MainStartup.Menus.MonitorName15 = MenuMgrTemp.MonitorName15
        MainStartup.Menus.MonitorName16 = MenuMgrTemp.MonitorName16

        '  Save Monitor Channel
        MainStartup.Menus.MonitorChan = MenuMgrTemp.MonitorChan

        '  Save Monitor Networking information
        MainStartup.Menus.MonitorDevice = MenuMgrTemp.MonitorDevice
        ' Device, network address and tab name are all overwritten from MenuMgrTemp, as is
        ' MonitorChan just above, so any of them left unset there replaces the stored value too.
        MainStartup.Menus.MonitorNetworkAddr = MenuMgrTemp.MonitorNetworkAddr
        MainStartup.Menus.MonitorTabName = MenuMgrTemp.MonitorTabName

    End Sub

End Class
