''' <summary>
''' Fixed default menu permissions for the technician, operator and supervisor roles, written into
''' MainStartup.Menus.
''' </summary>
Public Class SaveMenuPw

    ''' <summary>
    ''' Every flag listed here is overwritten on each call, so earlier changes to these flags are
    ''' lost. Flags not listed keep their current values.
    ''' </summary>
    Public Shared Sub MenuItems()
        ' Every flag below is set to a literal; nothing is read first. The result does not depend
        ' on the earlier state of MainStartup.Menus, and a second call leaves the same values as
        ' the first.
        With MainStartup.Menus
            'TECH
            .TechF4TBtn = True
            .TechEmailBtn = True
            .TechCellBtn = True
            .TechTrendBtn = True
            .TechAlarmBtn = True
            .TechControlBtn = True

            .TechProfileBtn = True
            ' The technician keeps the profile menu itself (TechProfileBtn is True) but has the
            ' view and edit profile flags set to False. The supervisor block sets both of these to
            ' True.
            .TechViewProfileBtn = False
            .TechEditProfileBtn = False
            .TechGraphBtn = True
            .TechTolBtn = True
            .TechTuneBtn = True
            .TechPidSetsBtn = True

            .TechRemoteControlBtn = True

            .TechDataBtn = True
            .TechDatabaseBtn = True
            .TechSecureBtn = True
            .TechOfflineProfileBtn = True

            .TechEditF4TBtn = True
            .TechScannerBtn = True
            .TechWebBtn = True
            .TechFileBtn = True
            .TechQualityBtn = True
            .TechRemotePCBtn = True
            ' TechPMBtn is assigned again further down, and the last assignment in the block is
            ' the one that stays. To change this flag, change both lines or the later one will
            ' undo the edit.
            .TechPMBtn = True
            .TechAnalogBtn = True
            .TechDataLogBtn = True
            .TechDataViewBtn = True
            .TechDataEncryptBtn = True
            .TechRemoveF4TBtn = True

            .TechF4Btn = True
            .TechPMBtn = True

            .TechAlarm14Btn = True
            .TechAlarm58Btn = True
            .TechLimitBtn = True
            .TechSoftAlarmsBtn = True
            .TechOpenLoopBtn = True
            .TechBatchInfoBtn = True
            .TechMain = True

            ' The report parent and both of its sub menu flags are True for the technician. The
            ' operator block sets all three to False.
            .TechReportBtn = True
            'Sub menu
            .TechViewReportBtn = True
            .TechConfigReportBtn = True

            ' TechPidSetsBtn was already set above, and TechFileBtn is set again below. Because
            ' the later line wins, keep each pair in step when editing.
            .TechPidSetsBtn = True
            .TechSaveGraphBtn = True
            .TechEditD4TBtn = True
            .TechAddD4TBtn = True
            .TechFileBtn = True

            .TechSoakAddBtn = True
            .TechSoakSetBtn = True
            .TechSoakBtn = True

            'OPERATOR
            .OpF4TBtn = False
            .OpEmailBtn = False
            .OpCellBtn = False
            .OpTrendBtn = True
            .OpAlarmBtn = False
            .OpControlBtn = False

            .OpProfileBtn = False
            .OpViewProfileBtn = False
            .OpEditProfileBtn = False
            .OpGraphBtn = False
            .OpTolBtn = False
            .OpTuneBtn = False
            ' OpPidSetsBtn is assigned False here and again further down. The later line decides
            ' the final value.
            .OpPidSetsBtn = False

            .OpRemoteControlBtn = False

            .OpDataBtn = False
            .OpDatabaseBtn = False
            .OpSecureBtn = False
            .OpOfflineProfileBtn = False

            .OpEditF4TBtn = False
            .OpScannerBtn = False
            .OpWebBtn = False
            .OpFileBtn = True
            .OpQualityBtn = False
            .OpRemotePCBtn = False
            .OpSaveGraphBtn = False
            .OpPMBtn = False
            .OpAnalogBtn = False
            .OpDataLogBtn = False
            .OpDataViewBtn = False
            ' OpDataEncryptBtn is True even though OpDataBtn is False, so this flag is set on its
            ' own and does not follow the data flag.
            .OpDataEncryptBtn = True
            .OpRemoveF4TBtn = False

            .OpF4Btn = False
            .OpAlarm14Btn = True
            .OpAlarm58Btn = True
            .OpLimitBtn = True
            .OpOpenLoopBtn = True
            .OpSoftAlarmsBtn = True
            .OpBatchInfoBtn = True
            .OpMain = True

            .OpReportBtn = False
            'Sub menu
            .OpViewReportBtn = False
            .OpConfigReportBtn = False

            .OpPidSetsBtn = False
            .OpEditD4TBtn = False
            .OpAddD4TBtn = False

            .OpSoakAddBtn = False
            .OpSoakSetBtn = False
            .OpSoakBtn = False

            'SUPERVISOR
            .SupF4TBtn = True
            .SupEmailBtn = True
            .SupCellBtn = True
            .SupTrendBtn = True
            .SupAlarmBtn = True
            .SupControlBtn = True

            .SupProfileBtn = True
            .SupViewProfileBtn = True
            .SupEditProfileBtn = True
            .SupGraphBtn = True
            .SupTolBtn = True
            .SupTuneBtn = True
            .SupPidSetsBtn = True

            .SupRemoteControlBtn = True

            .SupDataBtn = True
            .SupDatabaseBtn = True
            .SupSecureBtn = True
            .SupOfflineProfileBtn = True

            .SupEditF4TBtn = True
            .SupScannerBtn = True
            .SupWebBtn = True
            .SupFileBtn = True
            ' SupF4Btn is assigned True again further down, and that later line decides the value.
            ' Edit both lines together.
            .SupF4Btn = True
            .SupQualityBtn = True
            .SupRemotePCBtn = True
            ' Settings and diagnostics flags are assigned only in the supervisor block.
            .SupSettingsBtn = True
            .SupDiagBtn = True
            .SupMain = True
            .SupPMBtn = True
            .SupAnalogBtn = True
            .SupDataLogBtn = True
            .SupDataViewBtn = True
            .SupDataEncryptBtn = True
            .SupRemoveF4TBtn = True

            .SupF4Btn = True
            ' This repeats the earlier SupPMBtn assignment with the same value. Any change made
            ' only to the earlier line would be overwritten here.
            .SupPMBtn = True
            .SupAlarm14Btn = True
            .SupAlarm58Btn = True
            .SupLimitBtn = True
            .SupSoftAlarmsBtn = True
            .SupOpenLoopBtn = True
            .SupBatchInfoBtn = True
            ' Batch map, input and setup flags are also assigned only for the supervisor.
            .SupBatchMapBtn = True
            .SupBatchInputBtn = True
            .SupBatchSetupBtn = True

            .SupReportBtn = True
            'Sub menu
            .SupViewReportBtn = True
            .SupConfigReportBtn = True

            ' SupPidSetsBtn was already set in the profile group above. This later line is the one
            ' that stays after the call.
            .SupPidSetsBtn = True
            .SupSaveGraphBtn = True
            .SupEditD4TBtn = True
            .SupAddD4TBtn = True

            ' The soak flags close each role's block. They are True for the technician and
            ' supervisor and False for the operator.
            .SupSoakAddBtn = True
            .SupSoakSetBtn = True
            .SupSoakBtn = True

        End With
    End Sub
End Class
