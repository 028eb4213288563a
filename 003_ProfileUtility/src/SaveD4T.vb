''' <summary>
''' Copies a set of numbered per-slot settings from a caller-supplied MenuMgr into
''' MainStartup.Menus, which is reached through the type name, so any later reader of that object
''' sees the new values. The copy covers three groups of 24 numbered members each. The groups are
''' written one after another, each in ascending index order. No value is checked or transformed:
''' each target just takes the source's value.
''' </summary>
Public Class SaveD4T
    ''' <summary>
    ''' Overwrites all 72 listed members of MainStartup.Menus with the matching members of
    ''' MenuMgrTemp, even where the values are already equal. Nothing is rolled back. If any read or
    ''' assignment throws partway, members already assigned keep their new values and later ones
    ''' keep their old values, so MainStartup.Menus ends up mixed. Members of Menus not named here
    ''' are left as they were.
    ''' </summary>
    Public Shared Sub Memory(MenuMgrTemp As MenuMgr)
        ' First of the three blocks. Each numeric suffix pairs source and target one to one, so
        ' D4TUnit7 only ever feeds D4TUnit7. Adding a slot beyond 24 needs a new line in each of
        ' the three blocks, or the new slot keeps its previous value without any error.
        MainStartup.Menus.D4TUnit1 = MenuMgrTemp.D4TUnit1
        MainStartup.Menus.D4TUnit2 = MenuMgrTemp.D4TUnit2
        MainStartup.Menus.D4TUnit3 = MenuMgrTemp.D4TUnit3
        MainStartup.Menus.D4TUnit4 = MenuMgrTemp.D4TUnit4
        MainStartup.Menus.D4TUnit5 = MenuMgrTemp.D4TUnit5
        MainStartup.Menus.D4TUnit6 = MenuMgrTemp.D4TUnit6
        MainStartup.Menus.D4TUnit7 = MenuMgrTemp.D4TUnit7
        MainStartup.Menus.D4TUnit8 = MenuMgrTemp.D4TUnit8
        MainStartup.Menus.D4TUnit9 = MenuMgrTemp.D4TUnit9
        MainStartup.Menus.D4TUnit10 = MenuMgrTemp.D4TUnit10
        MainStartup.Menus.D4TUnit11 = MenuMgrTemp.D4TUnit11
        MainStartup.Menus.D4TUnit12 = MenuMgrTemp.D4TUnit12
        MainStartup.Menus.D4TUnit13 = MenuMgrTemp.D4TUnit13
        MainStartup.Menus.D4TUnit14 = MenuMgrTemp.D4TUnit14
        MainStartup.Menus.D4TUnit15 = MenuMgrTemp.D4TUnit15
        MainStartup.Menus.D4TUnit16 = MenuMgrTemp.D4TUnit16
        MainStartup.Menus.D4TUnit17 = MenuMgrTemp.D4TUnit17
        MainStartup.Menus.D4TUnit18 = MenuMgrTemp.D4TUnit18
        MainStartup.Menus.D4TUnit19 = MenuMgrTemp.D4TUnit19
        MainStartup.Menus.D4TUnit20 = MenuMgrTemp.D4TUnit20
        MainStartup.Menus.D4TUnit21 = MenuMgrTemp.D4TUnit21
        MainStartup.Menus.D4TUnit22 = MenuMgrTemp.D4TUnit22
        MainStartup.Menus.D4TUnit23 = MenuMgrTemp.D4TUnit23
        MainStartup.Menus.D4TUnit24 = MenuMgrTemp.D4TUnit24
        ' Second block uses the same 1-to-24 suffix mapping for the MonitorName members and runs
        ' only after all 24 unit values are assigned.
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
        MainStartup.Menus.MonitorName17 = MenuMgrTemp.MonitorName17
        MainStartup.Menus.MonitorName18 = MenuMgrTemp.MonitorName18
        MainStartup.Menus.MonitorName19 = MenuMgrTemp.MonitorName19
        MainStartup.Menus.MonitorName20 = MenuMgrTemp.MonitorName20
        MainStartup.Menus.MonitorName21 = MenuMgrTemp.MonitorName21
        MainStartup.Menus.MonitorName22 = MenuMgrTemp.MonitorName22
        MainStartup.Menus.MonitorName23 = MenuMgrTemp.MonitorName23
        MainStartup.Menus.MonitorName24 = MenuMgrTemp.MonitorName24
        ' Third block copies D4TEnable1 through D4TEnable24 after every unit and monitor value. A
        ' failure here therefore leaves both earlier groups already updated.
        MainStartup.Menus.D4TEnable1 = MenuMgrTemp.D4TEnable1
        MainStartup.Menus.D4TEnable2 = MenuMgrTemp.D4TEnable2
        MainStartup.Menus.D4TEnable3 = MenuMgrTemp.D4TEnable3
        MainStartup.Menus.D4TEnable4 = MenuMgrTemp.D4TEnable4
        MainStartup.Menus.D4TEnable5 = MenuMgrTemp.D4TEnable5
        MainStartup.Menus.D4TEnable6 = MenuMgrTemp.D4TEnable6
        MainStartup.Menus.D4TEnable7 = MenuMgrTemp.D4TEnable7
        MainStartup.Menus.D4TEnable8 = MenuMgrTemp.D4TEnable8
        MainStartup.Menus.D4TEnable9 = MenuMgrTemp.D4TEnable9
        MainStartup.Menus.D4TEnable10 = MenuMgrTemp.D4TEnable10
        MainStartup.Menus.D4TEnable11 = MenuMgrTemp.D4TEnable11
        MainStartup.Menus.D4TEnable12 = MenuMgrTemp.D4TEnable12
        MainStartup.Menus.D4TEnable13 = MenuMgrTemp.D4TEnable13
        MainStartup.Menus.D4TEnable14 = MenuMgrTemp.D4TEnable14
        MainStartup.Menus.D4TEnable15 = MenuMgrTemp.D4TEnable15
        MainStartup.Menus.D4TEnable16 = MenuMgrTemp.D4TEnable16
        MainStartup.Menus.D4TEnable17 = MenuMgrTemp.D4TEnable17
        MainStartup.Menus.D4TEnable18 = MenuMgrTemp.D4TEnable18
        MainStartup.Menus.D4TEnable19 = MenuMgrTemp.D4TEnable19
        MainStartup.Menus.D4TEnable20 = MenuMgrTemp.D4TEnable20
        MainStartup.Menus.D4TEnable21 = MenuMgrTemp.D4TEnable21
        MainStartup.Menus.D4TEnable22 = MenuMgrTemp.D4TEnable22
        MainStartup.Menus.D4TEnable23 = MenuMgrTemp.D4TEnable23
        ' Last assignment. Once it completes, the whole set has been copied, and the method
        ' returns nothing to tell the caller what changed.
        MainStartup.Menus.D4TEnable24 = MenuMgrTemp.D4TEnable24
    End Sub
End Class
