' Applies the permission flags held in MainStartup.Menus to menu items and a few buttons on the
' startup window and on the Main1 window passed in, by either greying them out or hiding them. One
' mode flag, HideMenuCkBx, picks the style for nearly every item: when it is False only Enabled
' changes, and when it is True a permitted item is shown and enabled while a refused one is only
' hidden. Values in SetupInfoTemp also decide whether the remote-control item and the two
' alarm-group items appear at all. Each item sits in its own empty Try/Catch, so a failure on one
' item leaves that item as it was and the others are still processed. Blocks do not read each
' other's results; where one item is set by two blocks, the later block decides.
Option Strict Off
Option Explicit On

Partial Public Class Menu1

    ''' <summary>
    ''' Returns nothing and works only through control state. SetupInfoTemp is read only by the
    ''' remote-control and alarm-group blocks, and ControlMain is written only from the alarms block
    ''' onward; the earlier blocks write to items reached through MainStartup. Every permission
    ''' flag, including the mode flag, is read from MainStartup.Menus, so if that is Nothing each
    ''' block throws, is caught, and every item keeps its current state.
    ''' </summary>
    Public Shared Sub SupDisplay(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)
        ' The outer Try wraps the whole body, so no exception raised while applying the flags
        ' reaches the caller.
        Try
            'Menu Grayed Out or Not
            Try
                ' This inner Try covers only the Settings item. A failure there leaves the F4T
                ' block below, which shares the surrounding Try, still able to run.
                Try
                    ' Grey-out mode: only Enabled is written and Visible is never touched, so an
                    ' item hidden by an earlier run in hide mode stays hidden here. For example,
                    ' Settings hidden earlier and now refused ends up hidden and disabled; if it
                    ' is now permitted, it is enabled but still hidden.
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.SupSettingsBtn = True Then
                            MainStartup.SettingsMenuItem.Enabled = True
                        Else
                            MainStartup.SettingsMenuItem.Enabled = False
                        End If
                    Else
                        ' Hide mode: a permitted item gets both Visible and Enabled set, so one
                        ' greyed out earlier becomes usable again. A refused item only loses
                        ' Visible, and its Enabled keeps whatever value it had before.
                        If MainStartup.Menus.SupSettingsBtn = True Then
                            MainStartup.SettingsMenuItem.Visible = True
                            MainStartup.SettingsMenuItem.Enabled = True
                        Else
                            MainStartup.SettingsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try
                ' The add-F4T item uses the same two-mode rule. It is the last statement in the
                ' surrounding Try, so a failure here skips no other item.
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupF4TBtn = True Then
                        MainStartup.AddF4TMenuItem.Enabled = True
                    Else
                        MainStartup.AddF4TMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupF4TBtn = True Then
                        MainStartup.AddF4TMenuItem.Visible = True
                        MainStartup.AddF4TMenuItem.Enabled = True
                    Else
                        MainStartup.AddF4TMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupPMBtn controls the add-new-PM item on the startup window, with the same grey-out
            ' or hide rule as above.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupPMBtn = True Then
                        MainStartup.AddNewPMMenuItem.Enabled = True
                    Else
                        MainStartup.AddNewPMMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupPMBtn = True Then
                        MainStartup.AddNewPMMenuItem.Visible = True
                        MainStartup.AddNewPMMenuItem.Enabled = True
                    Else
                        MainStartup.AddNewPMMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupEditF4TBtn controls the edit-F4T item; a refusal in hide mode leaves Enabled as
            ' it was.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupEditF4TBtn = True Then
                        MainStartup.EditF4TMenuItem.Enabled = True
                    Else
                        MainStartup.EditF4TMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupEditF4TBtn = True Then
                        MainStartup.EditF4TMenuItem.Visible = True
                        MainStartup.EditF4TMenuItem.Enabled = True
                    Else
                        MainStartup.EditF4TMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupEmailBtn controls the email item on the startup window, under the same two-mode
            ' rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupEmailBtn = True Then
                        MainStartup.EmailMenuItem.Enabled = True
                    Else
                        MainStartup.EmailMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupEmailBtn = True Then
                        MainStartup.EmailMenuItem.Visible = True
                        MainStartup.EmailMenuItem.Enabled = True
                    Else
                        MainStartup.EmailMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupTrendBtn controls HistTrendMenuItem; the flag and item names differ, so search by
            ' flag when tracing a permission.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupTrendBtn = True Then
                        MainStartup.HistTrendMenuItem.Enabled = True
                    Else
                        MainStartup.HistTrendMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupTrendBtn = True Then
                        MainStartup.HistTrendMenuItem.Visible = True
                        MainStartup.HistTrendMenuItem.Enabled = True
                    Else
                        MainStartup.HistTrendMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupOfflineProfileBtn controls the startup window's ProfileEditorMenuItem. This is a
            ' different control from ControlMain.ProfileEditorMenuItem further down, which follows
            ' SupEditProfileBtn instead.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupOfflineProfileBtn = True Then
                        MainStartup.ProfileEditorMenuItem.Enabled = True
                    Else
                        MainStartup.ProfileEditorMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupOfflineProfileBtn = True Then
                        MainStartup.ProfileEditorMenuItem.Visible = True
                        MainStartup.ProfileEditorMenuItem.Enabled = True
                    Else
                        MainStartup.ProfileEditorMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupSecureBtn controls the security item; hiding it does not disable it, so its
            ' Enabled state carries over if the mode changes back.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSecureBtn = True Then
                        MainStartup.SecurityMenuItem.Enabled = True
                    Else
                        MainStartup.SecurityMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSecureBtn = True Then
                        MainStartup.SecurityMenuItem.Visible = True
                        MainStartup.SecurityMenuItem.Enabled = True
                    Else
                        MainStartup.SecurityMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupWebBtn controls the web server item on the startup window, under the same rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupWebBtn = True Then
                        MainStartup.WebServerMenuItem.Enabled = True
                    Else
                        MainStartup.WebServerMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupWebBtn = True Then
                        MainStartup.WebServerMenuItem.Visible = True
                        MainStartup.WebServerMenuItem.Enabled = True
                    Else
                        MainStartup.WebServerMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' The File item follows the usual two-mode rule first, and then has an extra override
            ' for a flag holding Nothing.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupFileBtn = True Then
                        MainStartup.FileMenuItem.Enabled = True
                    Else
                        MainStartup.FileMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupFileBtn = True Then
                        MainStartup.FileMenuItem.Visible = True
                        MainStartup.FileMenuItem.Enabled = True
                    Else
                        MainStartup.FileMenuItem.Visible = False
                    End If
                End If
                ' The IsNot Nothing branch does nothing. When SupFileBtn is Nothing, Enabled is
                ' forced to True after the branches above, provided they did not throw. In
                ' grey-out mode a Nothing flag therefore leaves File usable instead of greyed; in
                ' hide mode it may stay invisible while enabled.
                If MainStartup.Menus.SupFileBtn IsNot Nothing Then
                Else
                    MainStartup.FileMenuItem.Enabled = True
                End If
            Catch
            End Try
            ' SupQualityBtn controls the quality-control item, under the same two-mode rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupQualityBtn = True Then
                        MainStartup.QualityControlMenuItem.Enabled = True
                    Else
                        MainStartup.QualityControlMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupQualityBtn = True Then
                        MainStartup.QualityControlMenuItem.Visible = True
                        MainStartup.QualityControlMenuItem.Enabled = True
                    Else
                        MainStartup.QualityControlMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupRemotePCBtn controls the remote PC item on the startup window, under the same
            ' rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupRemotePCBtn = True Then
                        MainStartup.RemotePCMenuItem.Enabled = True
                    Else
                        MainStartup.RemotePCMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupRemotePCBtn = True Then
                        MainStartup.RemotePCMenuItem.Visible = True
                        MainStartup.RemotePCMenuItem.Enabled = True
                    Else
                        MainStartup.RemotePCMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' In hide mode a refused remove-F4T item only becomes invisible; Enabled is left as it
            ' was.
            Try
                'Sup Remove F4T
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupRemoveF4TBtn = True Then
                        MainStartup.RemoveF4TMenuItem.Enabled = True
                    Else
                        MainStartup.RemoveF4TMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupRemoveF4TBtn = True Then
                        MainStartup.RemoveF4TMenuItem.Visible = True
                        MainStartup.RemoveF4TMenuItem.Enabled = True
                    Else
                        MainStartup.RemoveF4TMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupF4Btn, not SupF4TBtn, controls the add-new-F4 item. The two flags are separate,
            ' so the F4 and F4T items can differ.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupF4Btn = True Then
                        MainStartup.AddNewF4MenuItem.Enabled = True
                    Else
                        MainStartup.AddNewF4MenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupF4Btn = True Then
                        MainStartup.AddNewF4MenuItem.Visible = True
                        MainStartup.AddNewF4MenuItem.Enabled = True
                    Else
                        MainStartup.AddNewF4MenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupAddD4TBtn controls the item for adding a D4T online; the rule is the same as for
            ' the other startup-window items.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAddD4TBtn = True Then
                        MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                    Else
                        MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupAddD4TBtn = True Then
                        MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                        MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                    Else
                        MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupEditD4TBtn controls the D4T configuration edit item. This is the last block aimed
            ' at the startup window.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupEditD4TBtn = True Then
                        MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                    Else
                        MainStartup.EditD4TConfigurationMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupEditD4TBtn = True Then
                        MainStartup.EditD4TConfigurationMenuItem.Visible = True
                        MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                    Else
                        MainStartup.EditD4TConfigurationMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' From here on, the items belong to the ControlMain window passed in, but the flags
            ' still come from MainStartup.Menus. If ControlMain is Nothing, each of these blocks
            ' throws and is skipped.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAlarmBtn = True Then
                        ControlMain.AlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.AlarmsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupAlarmBtn = True Then
                        ControlMain.AlarmsMenuItem.Visible = True
                        ControlMain.AlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.AlarmsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SoakTimerMenuItem is written again by a later block that uses the same flag and
            ' rule, and that later write decides the final state, so a change to this rule has to
            ' be made in both places.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSoakBtn = True Then
                        ControlMain.SoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSoakBtn = True Then
                        ControlMain.SoakTimerMenuItem.Visible = True
                        ControlMain.SoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupProfileBtn controls ProfilesMenuItem, under the same grey-out or hide rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupProfileBtn = True Then
                        ControlMain.ProfilesMenuItem.Enabled = True
                    Else
                        ControlMain.ProfilesMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupProfileBtn = True Then
                        ControlMain.ProfilesMenuItem.Visible = True
                        ControlMain.ProfilesMenuItem.Enabled = True
                    Else
                        ControlMain.ProfilesMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupViewProfileBtn controls Profiles110MenuItem; the flag and item names do not
            ' match.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupViewProfileBtn = True Then
                        ControlMain.Profiles110MenuItem.Enabled = True
                    Else
                        ControlMain.Profiles110MenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupViewProfileBtn = True Then
                        ControlMain.Profiles110MenuItem.Visible = True
                        ControlMain.Profiles110MenuItem.Enabled = True
                    Else
                        ControlMain.Profiles110MenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupEditProfileBtn controls the profile editor item on ControlMain, not the startup
            ' window's item of the same name handled above.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupEditProfileBtn = True Then
                        ControlMain.ProfileEditorMenuItem.Enabled = True
                    Else
                        ControlMain.ProfileEditorMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupEditProfileBtn = True Then
                        ControlMain.ProfileEditorMenuItem.Visible = True
                        ControlMain.ProfileEditorMenuItem.Enabled = True
                    Else
                        ControlMain.ProfileEditorMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' The Control permission covers the Control menu and also the four buttons SPBtn1 to
            ' SPBtn4, so all five controls always share one state.
            Try
                'Sup Control Menu
                If MainStartup.Menus.HideMenuCkBx = False Then
                    ' In grey-out mode the four buttons are enabled or disabled together with the
                    ' menu item; their visibility is not touched.
                    If MainStartup.Menus.SupControlBtn = True Then
                        ControlMain.ControlMenuItem.Enabled = True
                        ControlMain.SPBtn1.Enabled = True
                        ControlMain.SPBtn2.Enabled = True
                        ControlMain.SPBtn3.Enabled = True
                        ControlMain.SPBtn4.Enabled = True
                    Else
                        ControlMain.ControlMenuItem.Enabled = False
                        ControlMain.SPBtn1.Enabled = False
                        ControlMain.SPBtn2.Enabled = False
                        ControlMain.SPBtn3.Enabled = False
                        ControlMain.SPBtn4.Enabled = False
                    End If
                Else
                    ' In hide mode the menu item and the four buttons are made visible first and
                    ' then enabled. A refusal hides all five and leaves their Enabled values as
                    ' they were.
                    If MainStartup.Menus.SupControlBtn = True Then
                        ControlMain.ControlMenuItem.Visible = True
                        ControlMain.ControlMenuItem.Enabled = True
                        ControlMain.SPBtn1.Visible = True
                        ControlMain.SPBtn2.Visible = True
                        ControlMain.SPBtn3.Visible = True
                        ControlMain.SPBtn4.Visible = True
                        ControlMain.SPBtn1.Enabled = True
                        ControlMain.SPBtn2.Enabled = True
                        ControlMain.SPBtn3.Enabled = True
                        ControlMain.SPBtn4.Enabled = True
                    Else
                        ControlMain.ControlMenuItem.Visible = False
                        ControlMain.SPBtn1.Visible = False
                        ControlMain.SPBtn2.Visible = False
                        ControlMain.SPBtn3.Visible = False
                        ControlMain.SPBtn4.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupTuneBtn controls the tuning item, under the same two-mode rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupTuneBtn = True Then
                        ControlMain.TuningMenuItem.Enabled = True
                    Else
                        ControlMain.TuningMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupTuneBtn = True Then
                        ControlMain.TuningMenuItem.Visible = True
                        ControlMain.TuningMenuItem.Enabled = True
                    Else
                        ControlMain.TuningMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' AnalogInputsMenuItem is set here and again by a later block with the same flag and
            ' rule. The later block runs last, so its outcome is the one that remains.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAnalogBtn = True Then
                        ControlMain.AnalogInputsMenuItem.Enabled = True
                    Else
                        ControlMain.AnalogInputsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupAnalogBtn = True Then
                        ControlMain.AnalogInputsMenuItem.Visible = True
                        ControlMain.AnalogInputsMenuItem.Enabled = True
                    Else
                        ControlMain.AnalogInputsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try

            ' SupPidSetsBtn controls the PID sets item, under the same rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupPidSetsBtn = True Then
                        ControlMain.PIDSetsMenuItem.Enabled = True
                    Else
                        ControlMain.PIDSetsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupPidSetsBtn = True Then
                        ControlMain.PIDSetsMenuItem.Visible = True
                        ControlMain.PIDSetsMenuItem.Enabled = True
                    Else
                        ControlMain.PIDSetsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupSaveGraphBtn controls ArchiveMenuItem; the flag name and item name differ.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSaveGraphBtn = True Then
                        ControlMain.ArchiveMenuItem.Enabled = True
                    Else
                        ControlMain.ArchiveMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSaveGraphBtn = True Then
                        ControlMain.ArchiveMenuItem.Visible = True
                        ControlMain.ArchiveMenuItem.Enabled = True
                    Else
                        ControlMain.ArchiveMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupMain does not depend on HideMenuCkBx. In both modes it switches the profile
            ' controls on ControlMain as a group, through ProfileControl.Enable or
            ' ProfileControl.Disable.
            Try
                If MainStartup.Menus.SupMain = True Then
                    ProfileControl.Enable(ControlMain)
                Else
                    ProfileControl.Disable(ControlMain)
                End If
            Catch
            End Try
            ' The remote-control item depends on both its permission and the setup values: if it
            ' is permitted but no remote buttons are configured, it is hidden even in grey-out
            ' mode.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupRemoteControlBtn = True Then
                        ' And binds tighter than Or, so this reads as (all eight of VarButton5 to
                        ' VarButton12 equal "Not Used") Or (VarButton5 Is Nothing). And and Or do
                        ' not short-circuit, so all nine operands are evaluated each time. For
                        ' example, if buttons 5 to 11 are "Not Used" and button 12 holds another
                        ' value, the And chain is False; with VarButton5 set, the item is shown.
                        If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then
                            ' Unlike the other grey-out branches, this one hides the item, and it
                            ' leaves Enabled unchanged.
                            ControlMain.RemoteControlMenuItem.Visible = False
                        Else
                            ' At least one remote button is configured, so the item is both
                            ' enabled and made visible.
                            ControlMain.RemoteControlMenuItem.Enabled = True
                            ControlMain.RemoteControlMenuItem.Visible = True
                        End If
                    Else
                        ' In grey-out mode a refused item is only disabled. If an earlier run hid
                        ' it at the line above, it stays hidden.
                        ControlMain.RemoteControlMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupRemoteControlBtn = True Then
                        ' This is the same configuration test as in grey-out mode, so the two
                        ' copies have to be edited together to stay in step.
                        If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then
                            ControlMain.RemoteControlMenuItem.Visible = False
                        Else
                            ControlMain.RemoteControlMenuItem.Visible = True
                            ControlMain.RemoteControlMenuItem.Enabled = True
                        End If
                    Else
                        ' In hide mode a refusal hides the item without touching Enabled.
                        ControlMain.RemoteControlMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupGraphBtn controls the graph setup item, under the usual two-mode rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupGraphBtn = True Then
                        ControlMain.GraphSetupMenuItem.Enabled = True
                    Else
                        ControlMain.GraphSetupMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupGraphBtn = True Then
                        ControlMain.GraphSetupMenuItem.Visible = True
                        ControlMain.GraphSetupMenuItem.Enabled = True
                    Else
                        ControlMain.GraphSetupMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupTolBtn controls the tolerance item, under the same rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupTolBtn = True Then
                        ControlMain.ToleranceMenuItem.Enabled = True
                    Else
                        ControlMain.ToleranceMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupTolBtn = True Then
                        ControlMain.ToleranceMenuItem.Visible = True
                        ControlMain.ToleranceMenuItem.Enabled = True
                    Else
                        ControlMain.ToleranceMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupDataBtn controls SetupDataLoggingMenuItem. It is separate from SupDataLogBtn and
            ' SupDataViewBtn below, which control other logging items.
            Try
                'Sup Logging Data Setup Menu
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupDataBtn = True Then
                        ControlMain.SetupDataLoggingMenuItem.Enabled = True
                    Else
                        ControlMain.SetupDataLoggingMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupDataBtn = True Then
                        ControlMain.SetupDataLoggingMenuItem.Visible = True
                        ControlMain.SetupDataLoggingMenuItem.Enabled = True
                    Else
                        ControlMain.SetupDataLoggingMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupDatabaseBtn controls the database item, under the same grey-out or hide rule.
            Try
                'Sup Database Menu
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupDatabaseBtn = True Then
                        ControlMain.DatabaseMenuItem.Enabled = True
                    Else
                        ControlMain.DatabaseMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupDatabaseBtn = True Then
                        ControlMain.DatabaseMenuItem.Visible = True
                        ControlMain.DatabaseMenuItem.Enabled = True
                    Else
                        ControlMain.DatabaseMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupReportBtn controls QAReportsMenuItem; the flag and item names differ.
            Try
                'Sup Generate Report Menu
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupReportBtn = True Then
                        ControlMain.QAReportsMenuItem.Enabled = True
                    Else
                        ControlMain.QAReportsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupReportBtn = True Then
                        ControlMain.QAReportsMenuItem.Visible = True
                        ControlMain.QAReportsMenuItem.Enabled = True
                    Else
                        ControlMain.QAReportsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupViewReportBtn controls the report viewing item, independently of the report
            ' generation permission above.
            Try
                'Sup View Reports
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupViewReportBtn = True Then
                        ControlMain.ViewReportMenuItem.Enabled = True
                    Else
                        ControlMain.ViewReportMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupViewReportBtn = True Then
                        ControlMain.ViewReportMenuItem.Visible = True
                        ControlMain.ViewReportMenuItem.Enabled = True
                    Else
                        ControlMain.ViewReportMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupConfigReportBtn controls the report configuration item, under the same two-mode
            ' rule.
            Try
                'Sup Report Writer
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupConfigReportBtn = True Then
                        ControlMain.ConfigureReportMenuItem.Enabled = True
                    Else
                        ControlMain.ConfigureReportMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupConfigReportBtn = True Then
                        ControlMain.ConfigureReportMenuItem.Visible = True
                        ControlMain.ConfigureReportMenuItem.Enabled = True
                    Else
                        ControlMain.ConfigureReportMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupDataLogBtn controls the data log item.
            Try
                'Sup Data Log
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupDataLogBtn = True Then
                        ControlMain.DataLogMenuItem.Enabled = True
                    Else
                        ControlMain.DataLogMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupDataLogBtn = True Then
                        ControlMain.DataLogMenuItem.Visible = True
                        ControlMain.DataLogMenuItem.Enabled = True
                    Else
                        ControlMain.DataLogMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupDataViewBtn controls the data log viewer item, separately from the data log item.
            Try
                'Sup Data Log Viewer
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupDataViewBtn = True Then
                        ControlMain.ViewDataLogMenuItem.Enabled = True
                    Else
                        ControlMain.ViewDataLogMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupDataViewBtn = True Then
                        ControlMain.ViewDataLogMenuItem.Visible = True
                        ControlMain.ViewDataLogMenuItem.Enabled = True
                    Else
                        ControlMain.ViewDataLogMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupBatchInfoBtn controls UserInputMenuItem; the flag and item names differ.
            Try
                'Sup Batch Info
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupBatchInfoBtn = True Then
                        ControlMain.UserInputMenuItem.Enabled = True
                    Else
                        ControlMain.UserInputMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupBatchInfoBtn = True Then
                        ControlMain.UserInputMenuItem.Visible = True
                        ControlMain.UserInputMenuItem.Enabled = True
                    Else
                        ControlMain.UserInputMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupBatchInputBtn controls the batch input item, under the same rule.
            Try
                'Sup Batch Input
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupBatchInputBtn = True Then
                        ControlMain.BatchInputMenuItem.Enabled = True
                    Else
                        ControlMain.BatchInputMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupBatchInputBtn = True Then
                        ControlMain.BatchInputMenuItem.Visible = True
                        ControlMain.BatchInputMenuItem.Enabled = True
                    Else
                        ControlMain.BatchInputMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupBatchMapBtn controls the batch map item, under the same rule.
            Try
                'Sup Batch Map
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupBatchMapBtn = True Then
                        ControlMain.BatchMapMenuItem.Enabled = True
                    Else
                        ControlMain.BatchMapMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupBatchMapBtn = True Then
                        ControlMain.BatchMapMenuItem.Visible = True
                        ControlMain.BatchMapMenuItem.Enabled = True
                    Else
                        ControlMain.BatchMapMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupBatchSetupBtn controls the batch setup item; each of the batch items follows its
            ' own flag.
            Try
                'Sup Batch Setup
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupBatchSetupBtn = True Then
                        ControlMain.BatchSetupMenuItem.Enabled = True
                    Else
                        ControlMain.BatchSetupMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupBatchSetupBtn = True Then
                        ControlMain.BatchSetupMenuItem.Visible = True
                        ControlMain.BatchSetupMenuItem.Enabled = True
                    Else
                        ControlMain.BatchSetupMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupDiagBtn controls the diagnostics item, under the same grey-out or hide rule.
            Try
                'Sup Diagonstic Menu
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupDiagBtn = True Then
                        ControlMain.DiagMenuItem.Enabled = True
                    Else
                        ControlMain.DiagMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupDiagBtn = True Then
                        ControlMain.DiagMenuItem.Visible = True
                        ControlMain.DiagMenuItem.Enabled = True
                    Else
                        ControlMain.DiagMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupFastBtn controls the fast graph item, under the same rule.
            Try
                'Sup FastGraph
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupFastBtn = True Then
                        ControlMain.FastGraphMenuItem.Enabled = True
                    Else
                        ControlMain.FastGraphMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupFastBtn = True Then
                        ControlMain.FastGraphMenuItem.Visible = True
                        ControlMain.FastGraphMenuItem.Enabled = True
                    Else
                        ControlMain.FastGraphMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' This repeats the earlier analog-inputs block with the same flag. Because it runs
            ' later, it sets the item's final Enabled and Visible values.
            Try
                'Sup Analog Inputs
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAnalogBtn = True Then
                        ControlMain.AnalogInputsMenuItem.Enabled = True
                    Else
                        ControlMain.AnalogInputsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupAnalogBtn = True Then
                        ControlMain.AnalogInputsMenuItem.Visible = True
                        ControlMain.AnalogInputsMenuItem.Enabled = True
                    Else
                        ControlMain.AnalogInputsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' The alarms 1-4 item behaves the same in both modes, so HideMenuCkBx has no effect on
            ' it. If the permission is refused, the item is always disabled and hidden.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAlarm14Btn = True Then
                        ' Or does not short-circuit, so all four AlarmButton values are read. For
                        ' example, with AlarmButton3 set to "Used" and the others set to anything
                        ' else, the item is enabled and shown; if none is "Used", it is hidden.
                        If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                            ControlMain.Alarms14MenuItem.Enabled = True
                            ControlMain.Alarms14MenuItem.Visible = True
                        Else
                            ' No alarm slot in 1-4 is in use, so the item is hidden and Enabled is
                            ' left as it was.
                            ControlMain.Alarms14MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms14MenuItem.Enabled = False
                        ControlMain.Alarms14MenuItem.Visible = False
                    End If
                Else
                    ' This is identical to the grey-out branch above, so a change to either copy
                    ' has to be made in both.
                    If MainStartup.Menus.SupAlarm14Btn = True Then
                        If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                            ControlMain.Alarms14MenuItem.Enabled = True
                            ControlMain.Alarms14MenuItem.Visible = True
                        Else
                            ControlMain.Alarms14MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms14MenuItem.Enabled = False
                        ControlMain.Alarms14MenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' Alarms 5-8 follow the same rule as alarms 1-4, using AlarmButton5 to AlarmButton8,
            ' and they also ignore the mode flag.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupAlarm58Btn = True Then
                        ' The item appears when permitted and at least one of slots 5 to 8 is
                        ' "Used". For example, if all four hold another value, the item is hidden.
                        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
                            ControlMain.Alarms58MenuItem.Enabled = True
                            ControlMain.Alarms58MenuItem.Visible = True
                        Else
                            ControlMain.Alarms58MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms58MenuItem.Enabled = False
                        ControlMain.Alarms58MenuItem.Visible = False
                    End If
                Else
                    ' This is a copy of the grey-out branch, so both have to be kept identical.
                    If MainStartup.Menus.SupAlarm58Btn = True Then
                        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
                            ControlMain.Alarms58MenuItem.Enabled = True
                            ControlMain.Alarms58MenuItem.Visible = True
                        Else
                            ControlMain.Alarms58MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms58MenuItem.Enabled = False
                        ControlMain.Alarms58MenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupSoakAddBtn controls the add soak timer item, under the usual two-mode rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSoakAddBtn = True Then
                        ControlMain.AddSoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.AddSoakTimerMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSoakAddBtn = True Then
                        ControlMain.AddSoakTimerMenuItem.Visible = True
                        ControlMain.AddSoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.AddSoakTimerMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupSoakSetBtn controls the soak timer setup item, under the same rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSoakSetBtn = True Then
                        ControlMain.SoakTimerSetupMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerSetupMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSoakSetBtn = True Then
                        ControlMain.SoakTimerSetupMenuItem.Visible = True
                        ControlMain.SoakTimerSetupMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerSetupMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' This is the second write of SoakTimerMenuItem from SupSoakBtn. It runs after the
            ' earlier one, so its result is what the user sees.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSoakBtn = True Then
                        ControlMain.SoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSoakBtn = True Then
                        ControlMain.SoakTimerMenuItem.Visible = True
                        ControlMain.SoakTimerMenuItem.Enabled = True
                    Else
                        ControlMain.SoakTimerMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupLimitBtn controls the limit item, under the same grey-out or hide rule.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupLimitBtn = True Then
                        ControlMain.LimitMenuItem.Enabled = True
                    Else
                        ControlMain.LimitMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupLimitBtn = True Then
                        ControlMain.LimitMenuItem.Visible = True
                        ControlMain.LimitMenuItem.Enabled = True
                    Else
                        ControlMain.LimitMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            Try

                ' SupOpenLoopBtn controls the open-loop detect alarms item; a refusal in hide mode
                ' leaves Enabled unchanged.
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupOpenLoopBtn = True Then
                        ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupOpenLoopBtn = True Then
                        ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = True
                        ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try
            ' SupSoftAlarmsBtn controls the software alarms item. This is the final block, so
            ' nothing after it changes any item.
            Try
                If MainStartup.Menus.HideMenuCkBx = False Then
                    If MainStartup.Menus.SupSoftAlarmsBtn = True Then
                        ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.SoftwareAlarmsMenuItem.Enabled = False
                    End If
                Else
                    If MainStartup.Menus.SupSoftAlarmsBtn = True Then
                        ControlMain.SoftwareAlarmsMenuItem.Visible = True
                        ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                    Else
                        ControlMain.SoftwareAlarmsMenuItem.Visible = False
                    End If
                End If
            Catch
            End Try

        Catch
        End Try
    End Sub


End Class
