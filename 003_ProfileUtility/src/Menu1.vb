Partial Class Menu1
    ''' <summary>
    ''' Applies the operator's menu permissions in MainStartup.Menus to the shared MainStartup menu
    ''' items and to the menus and setpoint buttons of the form passed in as ControlMain. An Op flag
    ''' that is True grants its item. HideMenuCkBx picks the mode. When it is False, denied items
    ''' stay on screen but are disabled. When it is True, denied items are hidden and granted items
    ''' are made visible and enabled. The alarm and remote-control items also depend on which
    ''' buttons SetupInfoTemp marks as configured.
    ''' </summary>
    Public Shared Sub OpDisplay(SetupInfoTemp As SetupInfo, ControlMain As Main1)


            ' Any exception at this level is swallowed, including one from reading F4tName when
            ' SetupInfoTemp is Nothing, and no item is changed.
            Try
                ' No permissions are applied unless a name is set. VB string comparison treats
                ' Nothing as equal to "", so a Nothing name also skips every update.
                If SetupInfoTemp.F4tName <> "" Then


                    ' Each item has its own Try. An exception from one item or flag is swallowed
                    ' here and the items after it are still processed, so keep any new item in a
                    ' block of its own.
                    Try
                        ' In disable mode only Enabled is written, never Visible. An item hidden
                        ' by an earlier call in hide mode therefore stays hidden when this mode
                        ' runs.
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' OpSettingsBtn alone decides MainStartup's Settings item. Only a flag
                            ' equal to True grants it, and any other value takes the denying
                            ' branch. For example, HideMenuCkBx False with OpSettingsBtn False
                            ' leaves the item listed but greyed out, and its Visible value is
                            ' whatever it was before this call.
                            If MainStartup.Menus.OpSettingsBtn = True Then
                                MainStartup.SettingsMenuItem.Enabled = True
                            Else
                                ' Trace across two calls. A hide-mode call with OpSettingsBtn
                                ' False sets Visible False and keeps Enabled True. A later
                                ' disable-mode call with the same flag then sets Enabled False, so
                                ' the item ends hidden and disabled.
                                MainStartup.SettingsMenuItem.Enabled = False
                            End If
                        Else
                            ' In hide mode a granted item gets both Visible and Enabled set, which
                            ' undoes an earlier hide or disable of that item.
                            If MainStartup.Menus.OpSettingsBtn = True Then
                                ' Visible is written before Enabled. If the Visible write throws,
                                ' control goes straight to this item's Catch, Enabled is not
                                ' written, and the item keeps its earlier Enabled value.
                                MainStartup.SettingsMenuItem.Visible = True
                                MainStartup.SettingsMenuItem.Enabled = True
                            Else
                                ' In hide mode a denied item is only hidden, and its Enabled value
                                ' is left as it was.
                                MainStartup.SettingsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' The blocks that follow use the same two-mode pattern as the Settings block,
                    ' each with its own flag and item.
                    Try
                        ' AddF4TMenuItem follows OpF4TBtn. HideMenuCkBx is read again here, not
                        ' once for the whole method, so each item takes its mode from
                        ' MainStartup.Menus at the moment its own check runs.
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpF4TBtn = True Then
                                MainStartup.AddF4TMenuItem.Enabled = True
                            Else
                                ' A disable-mode denial only greys the item. An operator who sees
                                ' it in the menu still cannot use it, and the menu layout does not
                                ' change between granted and denied operators.
                                MainStartup.AddF4TMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpF4TBtn = True Then
                                MainStartup.AddF4TMenuItem.Visible = True
                                MainStartup.AddF4TMenuItem.Enabled = True
                            Else
                                ' Example in hide mode: an item that had Enabled False from an
                                ' earlier disable-mode call becomes hidden here and keeps Enabled
                                ' False. A later grant in hide mode sets both Visible and Enabled
                                ' back to True.
                                MainStartup.AddF4TMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' AddNewPMMenuItem follows OpPMBtn. Suppose the flag read or the item write
                    ' throws. Only this item's Catch is reached, and the EditF4T item below is
                    ' still processed with its own flag.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpPMBtn = True Then
                                MainStartup.AddNewPMMenuItem.Enabled = True
                            Else
                                MainStartup.AddNewPMMenuItem.Enabled = False
                            End If
                        Else
                            ' Granted in hide mode, both properties are forced to True whatever an
                            ' earlier call left. Calling the method again with the same flags
                            ' therefore gives the same result.
                            If MainStartup.Menus.OpPMBtn = True Then
                                MainStartup.AddNewPMMenuItem.Visible = True
                                MainStartup.AddNewPMMenuItem.Enabled = True
                            Else
                                MainStartup.AddNewPMMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' EditF4TMenuItem follows OpEditF4TBtn, which is read apart from OpF4TBtn. An
                    ' operator may be allowed to add but not to edit, or the reverse, and the two
                    ' items then end in different states.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpEditF4TBtn = True Then
                                MainStartup.EditF4TMenuItem.Enabled = True
                            Else
                                MainStartup.EditF4TMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpEditF4TBtn = True Then
                                MainStartup.EditF4TMenuItem.Visible = True
                                MainStartup.EditF4TMenuItem.Enabled = True
                            Else
                                MainStartup.EditF4TMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' EmailMenuItem follows OpEmailBtn. When the flag is True, both modes write
                    ' Enabled True, so after such a call the item is always enabled. Only its
                    ' Visible value depends on the mode and on earlier calls.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpEmailBtn = True Then
                                MainStartup.EmailMenuItem.Enabled = True
                            Else
                                MainStartup.EmailMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpEmailBtn = True Then
                                MainStartup.EmailMenuItem.Visible = True
                                MainStartup.EmailMenuItem.Enabled = True
                            Else
                                MainStartup.EmailMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' HistTrendMenuItem follows OpTrendBtn. Example: with HideMenuCkBx True,
                    ' OpTrendBtn True gives Visible True and Enabled True, while OpTrendBtn False
                    ' gives Visible False and leaves Enabled untouched.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpTrendBtn = True Then
                                MainStartup.HistTrendMenuItem.Enabled = True
                            Else
                                MainStartup.HistTrendMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpTrendBtn = True Then
                                MainStartup.HistTrendMenuItem.Visible = True
                                MainStartup.HistTrendMenuItem.Enabled = True
                            Else
                                MainStartup.HistTrendMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' This is MainStartup's ProfileEditorMenuItem, granted by OpOfflineProfileBtn.
                    ' ControlMain has a separate ProfileEditorMenuItem further down, granted by
                    ' OpEditProfileBtn, and the two are set independently.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' Only OpOfflineProfileBtn is read here. An operator with
                            ' OpEditProfileBtn True and OpOfflineProfileBtn False ends with the
                            ' ControlMain editor item granted and this MainStartup editor item
                            ' denied.
                            If MainStartup.Menus.OpOfflineProfileBtn = True Then
                                MainStartup.ProfileEditorMenuItem.Enabled = True
                            Else
                                MainStartup.ProfileEditorMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpOfflineProfileBtn = True Then
                                MainStartup.ProfileEditorMenuItem.Visible = True
                                MainStartup.ProfileEditorMenuItem.Enabled = True
                            Else
                                MainStartup.ProfileEditorMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' SecurityMenuItem follows OpSecureBtn. In disable mode a denied operator
                    ' still sees the Security item, greyed out. Only hide mode takes it out of
                    ' view.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSecureBtn = True Then
                                MainStartup.SecurityMenuItem.Enabled = True
                            Else
                                MainStartup.SecurityMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSecureBtn = True Then
                                MainStartup.SecurityMenuItem.Visible = True
                                MainStartup.SecurityMenuItem.Enabled = True
                            Else
                                MainStartup.SecurityMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' WebServerMenuItem follows OpWebBtn. None of the MainStartup items reads
                    ' SetupInfoTemp beyond the F4tName check, so their states depend only on the
                    ' flags in MainStartup.Menus.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpWebBtn = True Then
                                MainStartup.WebServerMenuItem.Enabled = True
                            Else
                                MainStartup.WebServerMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpWebBtn = True Then

                                MainStartup.WebServerMenuItem.Visible = True
                                MainStartup.WebServerMenuItem.Enabled = True
                            Else
                                MainStartup.WebServerMenuItem.Visible = False


                            End If

                        End If


                    Catch

                    End Try

                    ' FileMenuItem follows OpFileBtn. It is the only item that gets a second step
                    ' after the usual two-mode update, a check for an unset flag that runs in both
                    ' modes.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpFileBtn = True Then
                                MainStartup.FileMenuItem.Enabled = True
                            Else
                                MainStartup.FileMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpFileBtn = True Then
                                MainStartup.FileMenuItem.Visible = True
                                MainStartup.FileMenuItem.Enabled = True
                            Else
                                ' With OpFileBtn explicitly False this is the final state in hide
                                ' mode. With it unset, the check below still runs afterwards and
                                ' changes Enabled.
                                MainStartup.FileMenuItem.Visible = False
                            End If

                        End If
                        ' An unset OpFileBtn does not compare as True, so it falls into the
                        ' denying branch above. This line turns Enabled back on in that case. In
                        ' hide mode the Visible value set above is not changed here.
                        If MainStartup.Menus.OpFileBtn Is Nothing Then

                            ' Trace in disable mode. An unset OpFileBtn fails the True test, so
                            ' Enabled is first set False and then set back to True here. The item
                            ' ends enabled, while an explicit False leaves it disabled.
                            MainStartup.FileMenuItem.Enabled = True
                        End If

                    Catch

                    End Try

                    ' QualityControlMenuItem follows OpQualityBtn. Its two modes are the same as
                    ' for the Settings item, and a change to one flag's rule does not affect the
                    ' others.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpQualityBtn = True Then
                                MainStartup.QualityControlMenuItem.Enabled = True
                            Else
                                MainStartup.QualityControlMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpQualityBtn = True Then
                                MainStartup.QualityControlMenuItem.Visible = True
                                MainStartup.QualityControlMenuItem.Enabled = True
                            Else
                                MainStartup.QualityControlMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' RemotePCMenuItem on MainStartup follows OpRemotePCBtn only. ControlMain's
                    ' RemoteControlMenuItem further down is a different item that also depends on
                    ' the VarButton settings in SetupInfoTemp.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpRemotePCBtn = True Then
                                MainStartup.RemotePCMenuItem.Enabled = True
                            Else
                                MainStartup.RemotePCMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpRemotePCBtn = True Then
                                MainStartup.RemotePCMenuItem.Visible = True
                                MainStartup.RemotePCMenuItem.Enabled = True
                            Else
                                MainStartup.RemotePCMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' RemoveF4TMenuItem follows OpRemoveF4TBtn. Together with OpF4TBtn and
                    ' OpEditF4TBtn, three separate flags decide the add, edit and remove items,
                    ' and any combination of the three is possible.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpRemoveF4TBtn = True Then
                                MainStartup.RemoveF4TMenuItem.Enabled = True
                            Else
                                MainStartup.RemoveF4TMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpRemoveF4TBtn = True Then
                                MainStartup.RemoveF4TMenuItem.Visible = True
                                MainStartup.RemoveF4TMenuItem.Enabled = True
                            Else
                                MainStartup.RemoveF4TMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' AddNewF4MenuItem follows OpF4Btn, which is a different flag from OpF4TBtn
                    ' read above. Reading the wrong one here would give this item the AddF4T
                    ' permission.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpF4Btn = True Then
                                MainStartup.AddNewF4MenuItem.Enabled = True
                            Else
                                MainStartup.AddNewF4MenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpF4Btn = True Then
                                MainStartup.AddNewF4MenuItem.Visible = True
                                MainStartup.AddNewF4MenuItem.Enabled = True
                            Else
                                MainStartup.AddNewF4MenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' AddNewD4TOnlineMenuItem follows OpAddD4TBtn. As with every item, an
                    ' exception from this item is kept inside its own Try and does not stop the
                    ' items that come after it.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpAddD4TBtn = True Then
                                MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                            Else
                                MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpAddD4TBtn = True Then
                                MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                                MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                            Else
                                MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' EditD4TConfigurationMenuItem follows OpEditD4TBtn. This is the last
                    ' MainStartup item. Every later block writes to ControlMain or, for OpMain,
                    ' calls ProfileControl with it.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpEditD4TBtn = True Then
                                MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                            Else
                                MainStartup.EditD4TConfigurationMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpEditD4TBtn = True Then
                                MainStartup.EditD4TConfigurationMenuItem.Visible = True
                                MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                            Else
                                MainStartup.EditD4TConfigurationMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' From here on the items belong to the form passed in as ControlMain rather
                    ' than to MainStartup.
                    Try
                        ' AlarmsMenuItem follows OpAlarmBtn alone and ignores the AlarmButton
                        ' settings, unlike Alarms14MenuItem and Alarms58MenuItem further down. If
                        ' ControlMain is Nothing, this access throws and is swallowed, and so does
                        ' each later ControlMain access. The MainStartup items above keep their
                        ' new states.
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpAlarmBtn = True Then
                                ControlMain.AlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.AlarmsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpAlarmBtn = True Then
                                ControlMain.AlarmsMenuItem.Visible = True
                                ControlMain.AlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.AlarmsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' SoakTimerMenuItem is written again by later blocks that read OpSoakBtn. The
                    ' last block to run decides its final state, so a change to the rule must be
                    ' made in every one of them.
                    Try
                        ' Example: with HideMenuCkBx False and OpSoakBtn True this enables
                        ' SoakTimerMenuItem. The two later OpSoakBtn blocks set Enabled True
                        ' again, so the outcome is the same while the three rules stay alike.
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Enabled = False
                            End If
                        Else
                            ' In hide mode a denial here hides SoakTimerMenuItem. The later
                            ' OpSoakBtn blocks hide it again with the same flag, so it stays
                            ' hidden at the end of the call.
                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Visible = True
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ProfilesMenuItem follows OpProfileBtn. It is independent of the ControlMain
                    ' profile editor item, so an operator may see the profiles list without being
                    ' allowed to edit.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpProfileBtn = True Then
                                ControlMain.ProfilesMenuItem.Enabled = True
                            Else
                                ControlMain.ProfilesMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpProfileBtn = True Then
                                ControlMain.ProfilesMenuItem.Visible = True
                                ControlMain.ProfilesMenuItem.Enabled = True
                            Else
                                ControlMain.ProfilesMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try
                    ' Profiles110MenuItem is granted by OpViewProfileBtn, not by OpProfileBtn.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' OpViewProfileBtn can be True while OpProfileBtn is False.
                            ' Profiles110MenuItem is then granted while ProfilesMenuItem above is
                            ' denied in the same call.
                            If MainStartup.Menus.OpViewProfileBtn = True Then
                                ControlMain.Profiles110MenuItem.Enabled = True
                            Else
                                ControlMain.Profiles110MenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpViewProfileBtn = True Then
                                ControlMain.Profiles110MenuItem.Visible = True
                                ControlMain.Profiles110MenuItem.Enabled = True
                            Else
                                ControlMain.Profiles110MenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' ControlMain's ProfileEditorMenuItem follows OpEditProfileBtn. Example: in
                    ' hide mode, OpEditProfileBtn True and OpOfflineProfileBtn False show this
                    ' item and hide MainStartup's editor item.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpEditProfileBtn = True Then
                                ControlMain.ProfileEditorMenuItem.Enabled = True
                            Else
                                ControlMain.ProfileEditorMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpEditProfileBtn = True Then
                                ControlMain.ProfileEditorMenuItem.Visible = True
                                ControlMain.ProfileEditorMenuItem.Enabled = True
                            Else
                                ControlMain.ProfileEditorMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' OpControlBtn governs the Control menu and the four setpoint buttons SPBtn1
                    ' to SPBtn4 together. An operator without this permission also loses the
                    ' setpoint buttons on the form.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' In disable mode the five controls are written in order,
                            ' ControlMenuItem first and then SPBtn1 to SPBtn4. An exception
                            ' partway, for example at SPBtn3, goes to this Catch and leaves SPBtn3
                            ' and SPBtn4 as they were.
                            If MainStartup.Menus.OpControlBtn = True Then
                                ControlMain.ControlMenuItem.Enabled = True
                                ControlMain.SPBtn1.Enabled = True
                                ControlMain.SPBtn2.Enabled = True
                                ControlMain.SPBtn3.Enabled = True
                                ControlMain.SPBtn4.Enabled = True

                            Else
                                ' A denied operator in disable mode still sees the Control menu
                                ' and all four setpoint buttons on the form, all greyed out.
                                ControlMain.ControlMenuItem.Enabled = False
                                ControlMain.SPBtn1.Enabled = False
                                ControlMain.SPBtn2.Enabled = False
                                ControlMain.SPBtn3.Enabled = False
                                ControlMain.SPBtn4.Enabled = False

                            End If
                        Else
                            If MainStartup.Menus.OpControlBtn = True Then
                                ' Granted in hide mode, ControlMenuItem is shown and enabled
                                ' first. All four setpoint buttons are then made visible before
                                ' any of them is enabled, and each ends both visible and enabled.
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
                                ' Denied in hide mode, all five controls are hidden and their
                                ' Enabled values are left as they were.
                                ControlMain.ControlMenuItem.Visible = False
                                ControlMain.SPBtn1.Visible = False
                                ControlMain.SPBtn2.Visible = False
                                ControlMain.SPBtn3.Visible = False
                                ControlMain.SPBtn4.Visible = False

                            End If

                        End If


                    Catch

                    End Try

                    ' TuningMenuItem follows OpTuneBtn, separate from OpControlBtn and
                    ' OpPidSetsBtn. An operator may tune without being allowed setpoint control,
                    ' or the reverse.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpTuneBtn = True Then
                                ControlMain.TuningMenuItem.Enabled = True
                            Else
                                ControlMain.TuningMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpTuneBtn = True Then
                                ControlMain.TuningMenuItem.Visible = True
                                ControlMain.TuningMenuItem.Enabled = True
                            Else
                                ControlMain.TuningMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' AnalogInputsMenuItem is also set by later blocks reading OpAnalogBtn. The
                    ' last one to run decides its state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' First of three writes to AnalogInputsMenuItem from OpAnalogBtn.
                            ' Example: OpAnalogBtn False in disable mode sets Enabled False here,
                            ' and the two later writes set Enabled False again.
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Visible = True
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' PIDSetsMenuItem follows OpPidSetsBtn. It is written only here, so this alone
                    ' decides its state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpPidSetsBtn = True Then
                                ControlMain.PIDSetsMenuItem.Enabled = True
                            Else
                                ControlMain.PIDSetsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpPidSetsBtn = True Then
                                ControlMain.PIDSetsMenuItem.Visible = True
                                ControlMain.PIDSetsMenuItem.Enabled = True
                            Else
                                ControlMain.PIDSetsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ArchiveMenuItem is granted by OpSaveGraphBtn.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' OpSaveGraphBtn is read nowhere else in the method, so this is the
                            ' only rule for ArchiveMenuItem.
                            If MainStartup.Menus.OpSaveGraphBtn = True Then
                                ControlMain.ArchiveMenuItem.Enabled = True
                            Else
                                ControlMain.ArchiveMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSaveGraphBtn = True Then
                                ControlMain.ArchiveMenuItem.Visible = True
                                ControlMain.ArchiveMenuItem.Enabled = True
                            Else
                                ControlMain.ArchiveMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' OpMain does not depend on HideMenuCkBx. ProfileControl is enabled or
                    ' disabled on ControlMain in both modes.
                    Try
                        If MainStartup.Menus.OpMain = True Then
                            ' Which controls Enable changes is decided inside ProfileControl, not
                            ' here. An exception from Enable or Disable is swallowed by this
                            ' Catch, and the remote-control block below still runs.
                            ProfileControl.Enable(ControlMain)
                        Else
                            ' Any OpMain value that does not compare equal to True takes this
                            ' branch, whatever mode HideMenuCkBx selects.
                            ProfileControl.Disable(ControlMain)
                        End If

                    Catch

                    End Try

                    ' The remote-control item is granted only when OpRemoteControlBtn is True and
                    ' at least one of the remote buttons VarButton5 to VarButton12 is configured.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' Without OpRemoteControlBtn in disable mode, no VarButton is read and
                            ' the item is disabled whatever SetupInfoTemp holds. Its Visible value
                            ' is not touched in disable mode.
                            If MainStartup.Menus.OpRemoteControlBtn = True Then
                                ' VB gives And a higher precedence than Or, so this reads as (all
                                ' eight are "Not Used") Or (VarButton5 Is Nothing). For example,
                                ' if all eight are "Not Used" the item is disabled. If VarButton9
                                ' holds anything else, such as "Start", the item is enabled. If
                                ' VarButton5 is Nothing the item is disabled even when other
                                ' buttons are set. And and Or do not short-circuit, so every
                                ' operand is evaluated.
                                If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then
                                    ' VB treats a Nothing string as "" when comparing with =, so
                                    ' Nothing = "Not Used" is False. Example: VarButton5 to
                                    ' VarButton11 are "Not Used" and VarButton12 is Nothing. The
                                    ' And chain is False and VarButton5 is not Nothing, so the
                                    ' item is enabled. Nothing in VarButton6 to VarButton12 counts
                                    ' as configured, while Nothing in VarButton5 disables the
                                    ' item.
                                    ControlMain.RemoteControlMenuItem.Enabled = False
                                Else
                                    ControlMain.RemoteControlMenuItem.Enabled = True
                                End If

                            Else
                                ' Without the permission, the item is disabled even when every
                                ' remote button is configured.
                                ControlMain.RemoteControlMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpRemoteControlBtn = True Then
                                ' This is the same test as in disable mode. In hide mode, when no
                                ' remote button is configured the item is hidden and its Enabled
                                ' value is left unchanged.
                                If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then
                                    ControlMain.RemoteControlMenuItem.Visible = False

                                Else
                                    ' Example: a permitted operator with VarButton7 holding
                                    ' anything other than "Not Used" and VarButton5 not Nothing
                                    ' ends here with the item shown and enabled, which undoes any
                                    ' earlier hide or disable.
                                    ControlMain.RemoteControlMenuItem.Visible = True

                                    ControlMain.RemoteControlMenuItem.Enabled = True
                                End If

                            Else
                                ' Without the permission, hide mode hides the item regardless of
                                ' the button configuration.
                                ControlMain.RemoteControlMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' GraphSetupMenuItem follows OpGraphBtn. FastGraphMenuItem and ArchiveMenuItem
                    ' follow OpFastBtn and OpSaveGraphBtn, so the three graph-related items can
                    ' each end in a different state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpGraphBtn = True Then
                                ControlMain.GraphSetupMenuItem.Enabled = True
                            Else
                                ControlMain.GraphSetupMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpGraphBtn = True Then
                                ControlMain.GraphSetupMenuItem.Visible = True
                                ControlMain.GraphSetupMenuItem.Enabled = True
                            Else
                                ControlMain.GraphSetupMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ToleranceMenuItem follows OpTolBtn and is written only here.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpTolBtn = True Then
                                ControlMain.ToleranceMenuItem.Enabled = True
                            Else
                                ControlMain.ToleranceMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpTolBtn = True Then
                                ControlMain.ToleranceMenuItem.Visible = True
                                ControlMain.ToleranceMenuItem.Enabled = True
                            Else
                                ControlMain.ToleranceMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' SetupDataLoggingMenuItem follows OpDataBtn. DataLogMenuItem and
                    ' ViewDataLogMenuItem below follow OpDataLogBtn and OpDataViewBtn, so the
                    ' three logging items are granted one by one.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDataBtn = True Then
                                ControlMain.SetupDataLoggingMenuItem.Enabled = True
                            Else
                                ControlMain.SetupDataLoggingMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDataBtn = True Then
                                ControlMain.SetupDataLoggingMenuItem.Visible = True
                                ControlMain.SetupDataLoggingMenuItem.Enabled = True
                            Else
                                ControlMain.SetupDataLoggingMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' DatabaseMenuItem follows OpDatabaseBtn. In disable mode a denied operator
                    ' sees it greyed out, and in hide mode it is removed from view with its
                    ' Enabled value kept.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDatabaseBtn = True Then
                                ControlMain.DatabaseMenuItem.Enabled = True
                            Else
                                ControlMain.DatabaseMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDatabaseBtn = True Then
                                ControlMain.DatabaseMenuItem.Visible = True
                                ControlMain.DatabaseMenuItem.Enabled = True
                            Else
                                ControlMain.DatabaseMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' QAReportsMenuItem follows OpReportBtn. The view-report and configure-report
                    ' items below have flags of their own, so granting one report item grants none
                    ' of the others.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpReportBtn = True Then
                                ControlMain.QAReportsMenuItem.Enabled = True
                            Else
                                ControlMain.QAReportsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpReportBtn = True Then
                                ControlMain.QAReportsMenuItem.Visible = True
                                ControlMain.QAReportsMenuItem.Enabled = True
                            Else
                                ControlMain.QAReportsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ViewReportMenuItem follows OpViewReportBtn. Example: OpViewReportBtn True
                    ' with OpConfigReportBtn False lets the operator view reports while the
                    ' configure item is greyed out or hidden, depending on HideMenuCkBx.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpViewReportBtn = True Then
                                ControlMain.ViewReportMenuItem.Enabled = True
                            Else
                                ControlMain.ViewReportMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpViewReportBtn = True Then
                                ControlMain.ViewReportMenuItem.Visible = True
                                ControlMain.ViewReportMenuItem.Enabled = True
                            Else
                                ControlMain.ViewReportMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ConfigureReportMenuItem follows OpConfigReportBtn and is written only here.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpConfigReportBtn = True Then
                                ControlMain.ConfigureReportMenuItem.Enabled = True
                            Else
                                ControlMain.ConfigureReportMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpConfigReportBtn = True Then
                                ControlMain.ConfigureReportMenuItem.Visible = True
                                ControlMain.ConfigureReportMenuItem.Enabled = True
                            Else
                                ControlMain.ConfigureReportMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' DataLogMenuItem follows OpDataLogBtn. Its state is independent of
                    ' SetupDataLoggingMenuItem above, which uses OpDataBtn.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDataLogBtn = True Then
                                ControlMain.DataLogMenuItem.Enabled = True
                            Else
                                ControlMain.DataLogMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDataLogBtn = True Then
                                ControlMain.DataLogMenuItem.Visible = True
                                ControlMain.DataLogMenuItem.Enabled = True
                            Else
                                ControlMain.DataLogMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' ViewDataLogMenuItem follows OpDataViewBtn. An operator may be able to view
                    ' logged data without the right to set up logging.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDataViewBtn = True Then
                                ControlMain.ViewDataLogMenuItem.Enabled = True
                            Else
                                ControlMain.ViewDataLogMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDataViewBtn = True Then
                                ControlMain.ViewDataLogMenuItem.Visible = True
                                ControlMain.ViewDataLogMenuItem.Enabled = True
                            Else
                                ControlMain.ViewDataLogMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' UserInputMenuItem is granted by OpBatchInfoBtn.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' First of two writes to UserInputMenuItem from OpBatchInfoBtn. The
                            ' flag name does not match the item name, so search for OpBatchInfoBtn
                            ' to find both places that decide this item.
                            If MainStartup.Menus.OpBatchInfoBtn = True Then
                                ControlMain.UserInputMenuItem.Enabled = True
                            Else
                                ControlMain.UserInputMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchInfoBtn = True Then
                                ControlMain.UserInputMenuItem.Visible = True
                                ControlMain.UserInputMenuItem.Enabled = True
                            Else
                                ControlMain.UserInputMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' First of two writes to BatchInputMenuItem from OpBatchInputBtn. The write
                    ' near the end of the method runs later and leaves the final state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchInputBtn = True Then
                                ControlMain.BatchInputMenuItem.Enabled = True
                            Else
                                ControlMain.BatchInputMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchInputBtn = True Then
                                ControlMain.BatchInputMenuItem.Visible = True
                                ControlMain.BatchInputMenuItem.Enabled = True
                            Else
                                ControlMain.BatchInputMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' First of two writes to BatchMapMenuItem from OpBatchMapBtn. With the flag
                    ' unchanged, the later write sets the same values again.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchMapBtn = True Then
                                ControlMain.BatchMapMenuItem.Enabled = True
                            Else
                                ControlMain.BatchMapMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchMapBtn = True Then
                                ControlMain.BatchMapMenuItem.Visible = True
                                ControlMain.BatchMapMenuItem.Enabled = True
                            Else
                                ControlMain.BatchMapMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' First of two writes to BatchSetupMenuItem from OpBatchSetupBtn. The four
                    ' batch items each have their own flag and can differ in one call.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchSetupBtn = True Then
                                ControlMain.BatchSetupMenuItem.Enabled = True
                            Else
                                ControlMain.BatchSetupMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchSetupBtn = True Then
                                ControlMain.BatchSetupMenuItem.Visible = True
                                ControlMain.BatchSetupMenuItem.Enabled = True
                            Else
                                ControlMain.BatchSetupMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' First of two writes to DiagMenuItem from OpDiagBtn. Example: OpDiagBtn False
                    ' in hide mode hides the item here and again in the later write.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDiagBtn = True Then
                                ControlMain.DiagMenuItem.Enabled = True
                            Else
                                ControlMain.DiagMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDiagBtn = True Then
                                ControlMain.DiagMenuItem.Visible = True
                                ControlMain.DiagMenuItem.Enabled = True
                            Else
                                ControlMain.DiagMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    Try
                        ' First of two writes to FastGraphMenuItem from OpFastBtn. Unlike most
                        ' items, this one has no blank line between the mode check and the flag
                        ' check, but the logic is the same.
                        If MainStartup.Menus.HideMenuCkBx = False Then
                            If MainStartup.Menus.OpFastBtn = True Then
                                ControlMain.FastGraphMenuItem.Enabled = True
                            Else
                                ControlMain.FastGraphMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpFastBtn = True Then
                                ControlMain.FastGraphMenuItem.Visible = True
                                ControlMain.FastGraphMenuItem.Enabled = True
                            Else
                                ControlMain.FastGraphMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' This block sets AnalogInputsMenuItem from the same flag as the block above.
                    ' It produces the same state, but it overwrites any different rule placed in
                    ' the earlier block.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then
                            ' Second of three writes to AnalogInputsMenuItem. Example: in hide
                            ' mode with OpAnalogBtn True the item was already shown and enabled by
                            ' the first write, and this one sets the same two values.
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Visible = True
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' Unlike most items, the alarm items behave the same in both modes. Whenever
                    ' they are not granted they are hidden, not just disabled, even when
                    ' HideMenuCkBx is False.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' Or does not short-circuit, so all four AlarmButton values are read
                            ' even when AlarmButton1 already matches. An AlarmButton that is
                            ' Nothing compares as not equal to "Used" and counts as unused.
                            If MainStartup.Menus.OpAlarm14Btn = True Then
                                ' The item is shown only if at least one of AlarmButton1 to
                                ' AlarmButton4 equals "Used". For example, AlarmButton3 = "Used"
                                ' shows it whatever the other three hold. If none of them is
                                ' "Used", the item is hidden even though the operator holds the
                                ' permission, and its Enabled value is left as it was.
                                If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                                    ' Enabled is written before Visible here, the reverse of most
                                    ' items. Both end True, so the order only matters if a write
                                    ' throws.
                                    ControlMain.Alarms14MenuItem.Enabled = True
                                    ControlMain.Alarms14MenuItem.Visible = True
                                Else
                                    ' Example: the permission is held, AlarmButton1 to
                                    ' AlarmButton4 are all "Not Used", and an earlier call left
                                    ' the item enabled. The item ends hidden with Enabled still
                                    ' True.
                                    ControlMain.Alarms14MenuItem.Visible = False
                                End If
                            Else
                                ' Without the permission the item is both disabled and hidden.
                                ControlMain.Alarms14MenuItem.Enabled = False
                                ' Enabled is written before Visible. If the Enabled write throws,
                                ' the item is not hidden by this call.
                                ControlMain.Alarms14MenuItem.Visible = False

                            End If
                        Else
                            ' Even with the permission in hide mode, the result depends on the
                            ' four alarm buttons, not on the flag alone.
                            If MainStartup.Menus.OpAlarm14Btn = True Then

                                ' This test matches the one in the disable-mode branch, so either
                                ' mode gives the same result for this item.
                                If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                                    ControlMain.Alarms14MenuItem.Enabled = True
                                    ControlMain.Alarms14MenuItem.Visible = True
                                Else
                                    ControlMain.Alarms14MenuItem.Visible = False

                                End If

                            Else
                                ' Denied in hide mode, both properties are written here. Most
                                ' other items in hide mode leave Enabled as it was.
                                ControlMain.Alarms14MenuItem.Enabled = False
                                ControlMain.Alarms14MenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' The rule is the same as for Alarms14MenuItem, but it checks
                            ' AlarmButton5 to AlarmButton8.
                            If MainStartup.Menus.OpAlarm58Btn = True Then
                                ' Example: only AlarmButton6 is "Used". Alarms58MenuItem is
                                ' enabled and shown, while Alarms14MenuItem depends only on
                                ' AlarmButton1 to AlarmButton4 and may be hidden in the same call.
                                If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
                                    ControlMain.Alarms58MenuItem.Enabled = True
                                    ControlMain.Alarms58MenuItem.Visible = True
                                Else
                                    ' Permission held but no button from AlarmButton5 to
                                    ' AlarmButton8 is "Used". The item is hidden and keeps its
                                    ' earlier Enabled value.
                                    ControlMain.Alarms58MenuItem.Visible = False
                                End If
                            Else
                                ' Without the permission the item is both disabled and hidden.
                                ControlMain.Alarms58MenuItem.Enabled = False
                                ' Without OpAlarm58Btn the item is hidden even in disable mode, so
                                ' these alarm items never stay on screen greyed out.
                                ControlMain.Alarms58MenuItem.Visible = False
                            End If
                        Else
                            If MainStartup.Menus.OpAlarm58Btn = True Then

                                ' This is the same four-way test as in disable mode. Every operand
                                ' is evaluated because Or does not short-circuit.
                                If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then

                                    ControlMain.Alarms58MenuItem.Enabled = True
                                    ControlMain.Alarms58MenuItem.Visible = True

                                Else
                                    ' In hide mode a permitted operator with no alarms 5 to 8 in
                                    ' use loses the item from view, just as in disable mode.
                                    ControlMain.Alarms58MenuItem.Visible = False
                                End If
                            Else
                                ' Denied in hide mode, Enabled is set False as well as Visible,
                                ' which matches the disable-mode branch for this item.
                                ControlMain.Alarms58MenuItem.Enabled = False
                                ControlMain.Alarms58MenuItem.Visible = False
                            End If


                        End If


                    Catch

                    End Try

                    ' AddSoakTimerMenuItem is written again by a later block reading OpSoakAddBtn,
                    ' and the last one to run decides its state.
                    Try

                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' First of two writes to AddSoakTimerMenuItem. Example: OpSoakAddBtn
                            ' True in disable mode enables it here, and the later write sets
                            ' Enabled True again.
                            If MainStartup.Menus.OpSoakAddBtn = True Then
                                ControlMain.AddSoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.AddSoakTimerMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakAddBtn = True Then
                                ControlMain.AddSoakTimerMenuItem.Visible = True
                                ControlMain.AddSoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.AddSoakTimerMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' SoakTimerSetupMenuItem is written again by a later block reading
                    ' OpSoakSetBtn, and the last one to run decides its state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' First of two writes to SoakTimerSetupMenuItem from OpSoakSetBtn. The
                            ' soak timer, add-soak-timer and soak-timer-setup items each follow
                            ' their own flag.
                            If MainStartup.Menus.OpSoakSetBtn = True Then
                                ControlMain.SoakTimerSetupMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerSetupMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakSetBtn = True Then
                                ControlMain.SoakTimerSetupMenuItem.Visible = True
                                ControlMain.SoakTimerSetupMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerSetupMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' Second of three writes to SoakTimerMenuItem from OpSoakBtn. Between the
                    ' first write and this one only other items are written, so this finds the
                    ' item as the first write left it.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Visible = True
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' LimitMenuItem follows OpLimitBtn and is written only here.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpLimitBtn = True Then
                                ControlMain.LimitMenuItem.Enabled = True
                            Else
                                ControlMain.LimitMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpLimitBtn = True Then
                                ControlMain.LimitMenuItem.Visible = True
                                ControlMain.LimitMenuItem.Enabled = True
                            Else
                                ControlMain.LimitMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' This block repeats the OpSoakAddBtn rule from earlier. Any change to how
                    ' that item is handled has to match here, or this block will overwrite it.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' Second write to AddSoakTimerMenuItem. Example in hide mode:
                            ' OpSoakAddBtn False hides it again and leaves Enabled as it was
                            ' before the method was called.
                            If MainStartup.Menus.OpSoakAddBtn = True Then
                                ControlMain.AddSoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.AddSoakTimerMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakAddBtn = True Then
                                ControlMain.AddSoakTimerMenuItem.Visible = True
                                ControlMain.AddSoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.AddSoakTimerMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' Second write to SoakTimerSetupMenuItem from OpSoakSetBtn. It runs after the
                    ' first, so its values are the ones the operator sees.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSoakSetBtn = True Then
                                ControlMain.SoakTimerSetupMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerSetupMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakSetBtn = True Then
                                ControlMain.SoakTimerSetupMenuItem.Visible = True
                                ControlMain.SoakTimerSetupMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerSetupMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' Third and last write to SoakTimerMenuItem from OpSoakBtn, so its values are
                    ' the ones the operator sees at the end of the call.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoakBtn = True Then
                                ControlMain.SoakTimerMenuItem.Visible = True
                                ControlMain.SoakTimerMenuItem.Enabled = True
                            Else
                                ControlMain.SoakTimerMenuItem.Visible = False
                            End If

                        End If
                    Catch

                    End Try

                    ' OpenLoopDetectAlarmsMenuItem follows OpOpenLoopBtn only. Unlike the Alarms14
                    ' and Alarms58 items, it does not check any AlarmButton setting, and in
                    ' disable mode a denial only greys it out.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpOpenLoopBtn = True Then
                                ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpOpenLoopBtn = True Then
                                ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = True
                                ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
                            End If

                        End If

                    Catch

                    End Try

                    ' SoftwareAlarmsMenuItem follows OpSoftAlarmsBtn. Like the open-loop item it
                    ' uses the usual two modes, not the always-hide rule of the numbered alarm
                    ' items.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpSoftAlarmsBtn = True Then
                                ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.SoftwareAlarmsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpSoftAlarmsBtn = True Then
                                ControlMain.SoftwareAlarmsMenuItem.Visible = True
                                ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                            Else
                                ControlMain.SoftwareAlarmsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' UserInputMenuItem, BatchInputMenuItem, BatchMapMenuItem, BatchSetupMenuItem,
                    ' DiagMenuItem, FastGraphMenuItem and AnalogInputsMenuItem were already set by
                    ' earlier blocks from the same flags. These blocks run last, so they decide
                    ' the final state of those items.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            ' Final write to UserInputMenuItem from OpBatchInfoBtn. Example:
                            ' OpBatchInfoBtn True in hide mode shows and enables the item, as the
                            ' earlier write did.
                            If MainStartup.Menus.OpBatchInfoBtn = True Then
                                ControlMain.UserInputMenuItem.Enabled = True
                            Else
                                ControlMain.UserInputMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchInfoBtn = True Then
                                ControlMain.UserInputMenuItem.Visible = True
                                ControlMain.UserInputMenuItem.Enabled = True
                            Else
                                ControlMain.UserInputMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' Final write to BatchInputMenuItem from OpBatchInputBtn. If this write
                    ' throws, the state from the earlier write stays in place.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchInputBtn = True Then
                                ControlMain.BatchInputMenuItem.Enabled = True
                            Else
                                ControlMain.BatchInputMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchInputBtn = True Then
                                ControlMain.BatchInputMenuItem.Visible = True
                                ControlMain.BatchInputMenuItem.Enabled = True
                            Else
                                ControlMain.BatchInputMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' Final write to BatchMapMenuItem from OpBatchMapBtn. It sets the same values
                    ' as the earlier write when the flag is unchanged.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchMapBtn = True Then
                                ControlMain.BatchMapMenuItem.Enabled = True
                            Else
                                ControlMain.BatchMapMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchMapBtn = True Then
                                ControlMain.BatchMapMenuItem.Visible = True
                                ControlMain.BatchMapMenuItem.Enabled = True
                            Else
                                ControlMain.BatchMapMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' Final write to BatchSetupMenuItem from OpBatchSetupBtn. Change its rule
                    ' together with the earlier write, since this one overwrites it.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpBatchSetupBtn = True Then
                                ControlMain.BatchSetupMenuItem.Enabled = True
                            Else
                                ControlMain.BatchSetupMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpBatchSetupBtn = True Then
                                ControlMain.BatchSetupMenuItem.Visible = True
                                ControlMain.BatchSetupMenuItem.Enabled = True
                            Else
                                ControlMain.BatchSetupMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                    ' Final write to DiagMenuItem from OpDiagBtn. Example: in disable mode with
                    ' OpDiagBtn False, Enabled ends False and Visible keeps its value from before
                    ' the call.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then

                            If MainStartup.Menus.OpDiagBtn = True Then
                                ControlMain.DiagMenuItem.Enabled = True
                            Else
                                ControlMain.DiagMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpDiagBtn = True Then
                                ControlMain.DiagMenuItem.Visible = True
                                ControlMain.DiagMenuItem.Enabled = True
                            Else
                                ControlMain.DiagMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' Final write to FastGraphMenuItem from OpFastBtn. It runs after the earlier
                    ' write, so this one decides the final state.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then
                            If MainStartup.Menus.OpFastBtn = True Then
                                ControlMain.FastGraphMenuItem.Enabled = True
                            Else
                                ControlMain.FastGraphMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpFastBtn = True Then
                                ControlMain.FastGraphMenuItem.Visible = True
                                ControlMain.FastGraphMenuItem.Enabled = True
                            Else
                                ControlMain.FastGraphMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try


                    ' Third and last write to AnalogInputsMenuItem from OpAnalogBtn. It is the
                    ' last step of the method, and its values are what remain once OpDisplay
                    ' returns.
                    Try
                        If MainStartup.Menus.HideMenuCkBx = False Then
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Enabled = False
                            End If
                        Else
                            If MainStartup.Menus.OpAnalogBtn = True Then
                                ControlMain.AnalogInputsMenuItem.Visible = True
                                ControlMain.AnalogInputsMenuItem.Enabled = True
                            Else
                                ControlMain.AnalogInputsMenuItem.Visible = False
                            End If

                        End If


                    Catch

                    End Try

                End If
            Catch

            End Try


        End Sub
    End Class
