Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class Menu1

    ''' <summary>
    ''' Applies the technician rights held in MainStartup.Menus to menu items reached through
    ''' MainStartup, and to menu items and setpoint buttons on ControlMain. Each item is written
    ''' from its flags alone, so calling this again after the rights change re-applies them, within
    ''' the limits noted on the hide rule below.
    ''' </summary>
    Public Shared Sub TechDisplay(ByVal SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Any error outside the per-item blocks is swallowed here. If SetupInfoTemp is Nothing,
        ' reading F4tName throws before any item is touched, and the method returns with nothing
        ' changed.
        Try
            ' Nothing is applied unless a controller name is set. A Nothing F4tName compares equal
            ' to "" in Visual Basic, so it is skipped too, and every item keeps its previous
            ' state.
            If SetupInfoTemp.F4tName <> "" Then
                ' Each item has its own Try so that a failure on one item does not stop the rest.
                ' A failing item keeps the state it had before this call, and the exception is
                ' discarded.
                Try
                    ' Every item below follows one rule. With the hide option off, only Enabled is
                    ' written, so the item stays on screen and is greyed when refused. With it on,
                    ' a granted item is shown and enabled, and a refused one is hidden with its
                    ' Enabled left as it was. Grey-out mode never writes Visible, so an item
                    ' hidden by an earlier call in hide mode stays hidden here.
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Only a value that compares equal to True grants the item. Anything else
                        ' falls into the Else below, so in grey-out mode a refused right, or one
                        ' with no usable value, ends with Enabled False.
                        If MainStartup.Menus.TechSettingsBtn = True Then
                            MainStartup.SettingsMenuItem.Enabled = True
                        Else
                            MainStartup.SettingsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSettingsBtn = True Then
                            MainStartup.SettingsMenuItem.Visible = True
                            ' Enabled is set along with Visible because an earlier grey-out call
                            ' may have left this item disabled. Without this line a granted item
                            ' would come back on screen but stay greyed.
                            MainStartup.SettingsMenuItem.Enabled = True
                        Else
                            ' Example: a hide-mode call with TechSettingsBtn False hides the item.
                            ' A later call with the option off and TechSettingsBtn True sets
                            ' Enabled True, yet the item stays hidden until a hide-mode call
                            ' grants the right again.
                            MainStartup.SettingsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try
                Try
                    ' Each block reads HideMenuCkBx and its own flag again from MainStartup.Menus
                    ' instead of using a value read once. If Menus is Nothing, every block throws
                    ' on this read and is caught, and every item keeps its previous state.
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Adding a controller and editing or removing one are separate rights, so
                        ' each of these items can be granted on its own.
                        If MainStartup.Menus.TechF4TBtn = True Then
                            MainStartup.AddF4TMenuItem.Enabled = True
                        Else
                            MainStartup.AddF4TMenuItem.Enabled = False
                        End If
                    Else
                        ' Example: with the hide option on and TechF4TBtn True, AddF4TMenuItem is
                        ' shown and enabled even if an earlier grey-out call disabled it. With
                        ' TechF4TBtn False it is hidden, and Enabled keeps whatever that earlier
                        ' call left.
                        If MainStartup.Menus.TechF4TBtn = True Then
                            MainStartup.AddF4TMenuItem.Visible = True
                            MainStartup.AddF4TMenuItem.Enabled = True
                        Else
                            MainStartup.AddF4TMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' AddNewPMMenuItem is decided by TechPMBtn alone, and this is the only
                        ' block here that names it. A change to its rule belongs in this block.
                        If MainStartup.Menus.TechPMBtn = True Then
                            MainStartup.AddNewPMMenuItem.Enabled = True
                        Else
                            MainStartup.AddNewPMMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechPMBtn = True Then
                            MainStartup.AddNewPMMenuItem.Visible = True
                            MainStartup.AddNewPMMenuItem.Enabled = True
                        Else
                            MainStartup.AddNewPMMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Editing follows TechEditF4TBtn and removing follows TechRemoveF4TBtn
                        ' further down. A technician can therefore edit a controller while the
                        ' remove item stays greyed or hidden.
                        If MainStartup.Menus.TechEditF4TBtn = True Then
                            MainStartup.EditF4TMenuItem.Enabled = True
                        Else
                            MainStartup.EditF4TMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechEditF4TBtn = True Then
                            MainStartup.EditF4TMenuItem.Visible = True
                            MainStartup.EditF4TMenuItem.Enabled = True
                        Else
                            MainStartup.EditF4TMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Example: with the hide option off and TechEmailBtn False, EmailMenuItem
                        ' stays listed but greyed. With the option on and the same flag, the next
                        ' call hides it instead.
                        If MainStartup.Menus.TechEmailBtn = True Then
                            MainStartup.EmailMenuItem.Enabled = True
                        Else
                            MainStartup.EmailMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechEmailBtn = True Then
                            MainStartup.EmailMenuItem.Visible = True
                            MainStartup.EmailMenuItem.Enabled = True
                        Else
                            MainStartup.EmailMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' HistTrendMenuItem follows TechTrendBtn. The graph items on ControlMain
                        ' further down use TechGraphBtn and TechFastBtn, so granting trends grants
                        ' neither of those.
                        If MainStartup.Menus.TechTrendBtn = True Then
                            MainStartup.HistTrendMenuItem.Enabled = True
                        Else
                            MainStartup.HistTrendMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechTrendBtn = True Then
                            MainStartup.HistTrendMenuItem.Visible = True
                            MainStartup.HistTrendMenuItem.Enabled = True
                        Else
                            MainStartup.HistTrendMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                ' This ProfileEditorMenuItem is reached through MainStartup and is gated by the
                ' offline-profile right. It is a separate item from the ControlMain one further
                ' down, which has its own right.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechOfflineProfileBtn = True Then
                            MainStartup.ProfileEditorMenuItem.Enabled = True
                        Else
                            MainStartup.ProfileEditorMenuItem.Enabled = False
                        End If
                    Else
                        ' In hide mode, refusing TechOfflineProfileBtn hides only this MainStartup
                        ' item. The ControlMain item of the same name is decided later by
                        ' TechEditProfileBtn, so one can be hidden while the other is shown.
                        If MainStartup.Menus.TechOfflineProfileBtn = True Then
                            MainStartup.ProfileEditorMenuItem.Visible = True
                            MainStartup.ProfileEditorMenuItem.Enabled = True
                        Else
                            MainStartup.ProfileEditorMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Unlike File, this item has no fallback after its branch. A TechSecureBtn
                        ' that does not compare equal to True leaves SecurityMenuItem greyed or
                        ' hidden.
                        If MainStartup.Menus.TechSecureBtn = True Then
                            MainStartup.SecurityMenuItem.Enabled = True
                        Else
                            MainStartup.SecurityMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSecureBtn = True Then
                            MainStartup.SecurityMenuItem.Visible = True
                            MainStartup.SecurityMenuItem.Enabled = True
                        Else
                            MainStartup.SecurityMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' WebServerMenuItem follows TechWebBtn. If this item or its flag cannot be
                        ' read, only this block is skipped, and the File block below still runs.
                        If MainStartup.Menus.TechWebBtn = True Then
                            MainStartup.WebServerMenuItem.Enabled = True
                        Else
                            MainStartup.WebServerMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechWebBtn = True Then
                            MainStartup.WebServerMenuItem.Visible = True
                            MainStartup.WebServerMenuItem.Enabled = True
                        Else
                            MainStartup.WebServerMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' File is the only item here with an extra check for an unset right, which
                        ' follows this branch.
                        If MainStartup.Menus.TechFileBtn = True Then
                            MainStartup.FileMenuItem.Enabled = True
                        Else
                            MainStartup.FileMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechFileBtn = True Then
                            ' In hide mode a grant both shows and enables File. A TechFileBtn that
                            ' is Nothing fails the comparison and takes the Else, so File is
                            ' hidden before the fallback check runs.
                            MainStartup.FileMenuItem.Visible = True
                            MainStartup.FileMenuItem.Enabled = True
                        Else
                            MainStartup.FileMenuItem.Visible = False
                        End If
                    End If
                    ' This runs after the grant/deny branch above. An unset right is not equal to
                    ' True, so, when that comparison completes, the branch has just disabled or
                    ' hidden the File menu. This line turns Enabled back on so File stays usable
                    ' when no right was ever stored. In hide mode Visible stays False, so the item
                    ' remains hidden.
                    If MainStartup.Menus.TechFileBtn Is Nothing Then
                        ' Example: option off and TechFileBtn Nothing, so the Else sets Enabled
                        ' False and this line sets it back to True, leaving File enabled. Option
                        ' on and TechFileBtn Nothing leaves File hidden, with Enabled True.
                        MainStartup.FileMenuItem.Enabled = True
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' QualityControlMenuItem follows TechQualityBtn. The report items on
                        ' ControlMain use TechReportBtn, TechViewReportBtn and
                        ' TechConfigReportBtn, so granting quality control does not grant reports.
                        If MainStartup.Menus.TechQualityBtn = True Then
                            MainStartup.QualityControlMenuItem.Enabled = True
                        Else
                            MainStartup.QualityControlMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechQualityBtn = True Then
                            MainStartup.QualityControlMenuItem.Visible = True
                            MainStartup.QualityControlMenuItem.Enabled = True
                        Else
                            MainStartup.QualityControlMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' RemotePCMenuItem depends on TechRemotePCBtn only. Unlike the remote
                        ' control item on ControlMain, no setup fields are checked, so in grey-out
                        ' mode a granted right sets Enabled True with nothing else read.
                        If MainStartup.Menus.TechRemotePCBtn = True Then
                            MainStartup.RemotePCMenuItem.Enabled = True
                        Else
                            MainStartup.RemotePCMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechRemotePCBtn = True Then
                            MainStartup.RemotePCMenuItem.Visible = True
                            MainStartup.RemotePCMenuItem.Enabled = True
                        Else
                            MainStartup.RemotePCMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' RemoveF4TMenuItem is gated by TechRemoveF4TBtn. TechEditF4TBtn and
                        ' TechF4TBtn have no effect on it.
                        If MainStartup.Menus.TechRemoveF4TBtn = True Then
                            MainStartup.RemoveF4TMenuItem.Enabled = True
                        Else
                            MainStartup.RemoveF4TMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechRemoveF4TBtn = True Then
                            MainStartup.RemoveF4TMenuItem.Visible = True
                            MainStartup.RemoveF4TMenuItem.Enabled = True
                        Else
                            MainStartup.RemoveF4TMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' This item is gated by TechF4Btn, a different flag from TechF4TBtn above.
                        ' The two must not be swapped when rights are renamed.
                        If MainStartup.Menus.TechF4Btn = True Then
                            MainStartup.AddNewF4MenuItem.Enabled = True
                        Else
                            MainStartup.AddNewF4MenuItem.Enabled = False
                        End If
                    Else
                        ' The same TechF4Btn decides in hide mode. For example, TechF4Btn True
                        ' with TechF4TBtn False shows AddNewF4MenuItem, while AddF4TMenuItem, set
                        ' earlier, is hidden.
                        If MainStartup.Menus.TechF4Btn = True Then
                            MainStartup.AddNewF4MenuItem.Visible = True
                            MainStartup.AddNewF4MenuItem.Enabled = True
                        Else
                            MainStartup.AddNewF4MenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' The D4T add and edit items follow their own rights, independent of the
                        ' F4T ones above.
                        If MainStartup.Menus.TechAddD4TBtn = True Then
                            MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                        Else
                            MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechAddD4TBtn = True Then
                            MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                            MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                        Else
                            MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' EditD4TConfigurationMenuItem follows TechEditD4TBtn. A technician can be
                        ' allowed to add a D4T online without being allowed to edit its
                        ' configuration, or the other way round.
                        If MainStartup.Menus.TechEditD4TBtn = True Then
                            MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                        Else
                            MainStartup.EditD4TConfigurationMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechEditD4TBtn = True Then
                            MainStartup.EditD4TConfigurationMenuItem.Visible = True
                            MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                        Else
                            MainStartup.EditD4TConfigurationMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' From here on the items belong to ControlMain. If it is Nothing, each block below
                ' fails on its own and is skipped, while the MainStartup items above have already
                ' been set. SoakTimerMenuItem is written again further down from the same flag, so
                ' a rule changed only in this block is overwritten by the later one.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Enabled = False
                        End If
                    Else
                        ' All three SoakTimerMenuItem blocks read the same two flags and write the
                        ' same values, so they agree with each other as long as TechSoakBtn and
                        ' HideMenuCkBx do not change during the call.
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Visible = True
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' This writes SoakTimerMenuItem from TechSoakBtn again, and the last block that
                ' writes it decides the final state.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Visible = True
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' ProfilesMenuItem follows TechProfileBtn, while Profiles110MenuItem below
                        ' follows TechViewProfileBtn. Each is decided on its own, so one can be
                        ' greyed while the other is enabled.
                        If MainStartup.Menus.TechProfileBtn = True Then
                            ControlMain.ProfilesMenuItem.Enabled = True
                        Else
                            ControlMain.ProfilesMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechProfileBtn = True Then
                            ControlMain.ProfilesMenuItem.Visible = True
                            ControlMain.ProfilesMenuItem.Enabled = True
                        Else
                            ControlMain.ProfilesMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechViewProfileBtn = True Then
                            ControlMain.Profiles110MenuItem.Enabled = True
                        Else
                            ControlMain.Profiles110MenuItem.Enabled = False
                        End If
                    Else
                        ' Example in hide mode: TechViewProfileBtn True with TechProfileBtn False
                        ' shows and enables Profiles110MenuItem, and the block above has already
                        ' hidden ProfilesMenuItem.
                        If MainStartup.Menus.TechViewProfileBtn = True Then
                            ControlMain.Profiles110MenuItem.Visible = True
                            ControlMain.Profiles110MenuItem.Enabled = True
                        Else
                            ControlMain.Profiles110MenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' This ProfileEditorMenuItem belongs to ControlMain and follows
                        ' TechEditProfileBtn, independently of the MainStartup item of the same
                        ' name.
                        If MainStartup.Menus.TechEditProfileBtn = True Then
                            ControlMain.ProfileEditorMenuItem.Enabled = True
                        Else
                            ControlMain.ProfileEditorMenuItem.Enabled = False
                        End If
                    Else
                        ' In hide mode this item is shown only through TechEditProfileBtn.
                        ' Granting TechOfflineProfileBtn earlier showed the MainStartup item of
                        ' the same name, not this one.
                        If MainStartup.Menus.TechEditProfileBtn = True Then
                            ControlMain.ProfileEditorMenuItem.Visible = True
                            ControlMain.ProfileEditorMenuItem.Enabled = True
                        Else
                            ControlMain.ProfileEditorMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' The four setpoint buttons share the Control right with the Control menu item, so
                ' refusing that right also blocks setpoint changes from the buttons. The buttons
                ' follow the same grey-out or hide rule as the menu item.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechControlBtn = True Then
                            ControlMain.ControlMenuItem.Enabled = True
                            ' The menu item and the four buttons share one Try, so a failure part
                            ' way leaves a mixed state. For example, if SPBtn2 is Nothing,
                            ' ControlMenuItem and SPBtn1 are enabled, and SPBtn3 and SPBtn4 keep
                            ' their old Enabled values.
                            ControlMain.SPBtn1.Enabled = True
                            ControlMain.SPBtn2.Enabled = True
                            ControlMain.SPBtn3.Enabled = True
                            ControlMain.SPBtn4.Enabled = True
                        Else
                            ControlMain.ControlMenuItem.Enabled = False
                            ' The same partial effect applies when the right is refused. Every
                            ' write that comes before a failing one has already been made, and
                            ' every write after it is skipped for this call.
                            ControlMain.SPBtn1.Enabled = False
                            ControlMain.SPBtn2.Enabled = False
                            ControlMain.SPBtn3.Enabled = False
                            ControlMain.SPBtn4.Enabled = False
                        End If
                    Else
                        ' In hide mode, granting the right shows and enables ControlMenuItem and
                        ' the four buttons.
                        If MainStartup.Menus.TechControlBtn = True Then
                            ' All Visible writes come before the button Enabled writes. If SPBtn3
                            ' is Nothing, SPBtn1 and SPBtn2 are shown but none of the four buttons
                            ' is enabled by this call, because the throw skips every Enabled line.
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
                            ' Refusal in hide mode hides the menu item and the four buttons but
                            ' leaves their Enabled values. A later grey-out call that grants the
                            ' right enables them without putting them back on screen.
                            ControlMain.ControlMenuItem.Visible = False
                            ControlMain.SPBtn1.Visible = False
                            ControlMain.SPBtn2.Visible = False
                            ControlMain.SPBtn3.Visible = False
                            ControlMain.SPBtn4.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' TuningMenuItem follows TechTuneBtn, and PIDSetsMenuItem further down has
                        ' TechPidSetsBtn. Tuning and PID set access are granted separately.
                        If MainStartup.Menus.TechTuneBtn = True Then
                            ControlMain.TuningMenuItem.Enabled = True
                        Else
                            ControlMain.TuningMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechTuneBtn = True Then
                            ControlMain.TuningMenuItem.Visible = True
                            ControlMain.TuningMenuItem.Enabled = True
                        Else
                            ControlMain.TuningMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' AnalogInputsMenuItem is written again further down from TechAnalogBtn. Any
                ' change to this block alone would be overridden there.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechAnalogBtn = True Then
                            ControlMain.AnalogInputsMenuItem.Enabled = True
                        Else
                            ControlMain.AnalogInputsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechAnalogBtn = True Then
                            ControlMain.AnalogInputsMenuItem.Visible = True
                            ControlMain.AnalogInputsMenuItem.Enabled = True
                        Else
                            ControlMain.AnalogInputsMenuItem.Visible = False
                        End If
                    End If
                Catch ex As Exception

                End Try
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Example: with the hide option off, TechTuneBtn True and TechPidSetsBtn
                        ' False, TuningMenuItem is enabled and PIDSetsMenuItem is greyed.
                        If MainStartup.Menus.TechPidSetsBtn = True Then
                            ControlMain.PIDSetsMenuItem.Enabled = True
                        Else
                            ControlMain.PIDSetsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechPidSetsBtn = True Then
                            ControlMain.PIDSetsMenuItem.Visible = True
                            ControlMain.PIDSetsMenuItem.Enabled = True
                        Else
                            ControlMain.PIDSetsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' The archive item is gated by TechSaveGraphBtn. There is no separately
                        ' named archive right in Menus.
                        If MainStartup.Menus.TechSaveGraphBtn = True Then
                            ControlMain.ArchiveMenuItem.Enabled = True
                        Else
                            ControlMain.ArchiveMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSaveGraphBtn = True Then
                            ' In hide mode, granting TechSaveGraphBtn both shows and enables
                            ' ArchiveMenuItem. Refusing it only hides the item, and its Enabled
                            ' stays as the last grey-out call left it.
                            ControlMain.ArchiveMenuItem.Visible = True
                            ControlMain.ArchiveMenuItem.Enabled = True
                        Else
                            ControlMain.ArchiveMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    ' The hide option does not apply to this right. ProfileControl.Enable or
                    ' Disable is called on ControlMain either way, and any value other than True
                    ' takes the Disable path.
                    If MainStartup.Menus.TechMain = True Then
                        ' ProfileControl receives ControlMain, so what gets enabled or disabled
                        ' there depends on the form passed in, not on MainStartup.
                        ProfileControl.Enable(ControlMain)
                    Else
                        ProfileControl.Disable(ControlMain)
                    End If
                Catch
                End Try


                Try
                    ' The right alone is not enough for remote control. The controller setup must
                    ' also use at least one of variable buttons 5 to 12. In grey-out mode a
                    ' refused right disables the item.
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechRemoteControlBtn = True Then
                            ' Visual Basic binds And tighter than Or, so this reads as "VarButton5
                            ' to VarButton12 are all "Not Used"" Or "VarButton5 is Nothing". For
                            ' example, VarButton5 = "Used" with the other seven "Not Used" enables
                            ' the item, while VarButton5 = Nothing disables it even when
                            ' VarButton6 = "Used". And and Or here do not short-circuit, so every
                            ' field is compared. A Nothing field compares as an empty string and
                            ' simply fails its "Not Used" test.
                            If (SetupInfoTemp.VarButton5 = "Not Used") And (SetupInfoTemp.VarButton6 = "Not Used") And (SetupInfoTemp.VarButton7 = "Not Used") And (SetupInfoTemp.VarButton8 = "Not Used") And (SetupInfoTemp.VarButton9 = "Not Used") And (SetupInfoTemp.VarButton10 = "Not Used") And (SetupInfoTemp.VarButton11 = "Not Used") And (SetupInfoTemp.VarButton12 = "Not Used") Or (SetupInfoTemp.VarButton5 Is Nothing) Then
                                ' Example: VarButton5 to VarButton12 all "Not Used" make the And
                                ' chain True, so the item is disabled even though
                                ' TechRemoteControlBtn grants it. SetupInfoTemp cannot be Nothing
                                ' here, since F4tName was already read from it.
                                ControlMain.RemoteControlMenuItem.Enabled = False
                            Else
                                ' Example: VarButton5 "Not Used", VarButton9 "Used" and the rest
                                ' "Not Used" make the And chain False, and VarButton5 is not
                                ' Nothing, so this line enables the item. Grey-out mode does not
                                ' write Visible here.
                                ControlMain.RemoteControlMenuItem.Enabled = True
                            End If
                        Else
                            ' A refused right disables the item without reading any VarButton
                            ' field, so setup contents do not matter on this path.
                            ControlMain.RemoteControlMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechRemoteControlBtn = True Then
                            ' This is the same setup test as the grey-out branch. In hide mode an
                            ' unused setup hides the item even when the right is granted.
                            If (SetupInfoTemp.VarButton5 = "Not Used") And (SetupInfoTemp.VarButton6 = "Not Used") And (SetupInfoTemp.VarButton7 = "Not Used") And (SetupInfoTemp.VarButton8 = "Not Used") And (SetupInfoTemp.VarButton9 = "Not Used") And (SetupInfoTemp.VarButton10 = "Not Used") And (SetupInfoTemp.VarButton11 = "Not Used") And (SetupInfoTemp.VarButton12 = "Not Used") Or (SetupInfoTemp.VarButton5 Is Nothing) Then
                                ' A granted right with an unused setup ends hidden here, whereas
                                ' in grey-out mode the same inputs end listed but disabled.
                                ' Enabled is not written on this path.
                                ControlMain.RemoteControlMenuItem.Visible = False
                            Else
                                ControlMain.RemoteControlMenuItem.Visible = True
                                ' Both properties are written so that the item is usable again,
                                ' whether an earlier grey-out call disabled it or an earlier
                                ' hide-mode call hid it.
                                ControlMain.RemoteControlMenuItem.Enabled = True
                            End If
                        Else
                            ' A refused right hides the item without reading the setup fields, and
                            ' Enabled stays at its previous value.
                            ControlMain.RemoteControlMenuItem.Visible = False
                        End If
                    End If

                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechGraphBtn = True Then
                            ' GraphSetupMenuItem follows TechGraphBtn, and FastGraphMenuItem
                            ' further down follows TechFastBtn. The fast graph can be greyed while
                            ' graph setup stays enabled.
                            ControlMain.GraphSetupMenuItem.Enabled = True
                        Else
                            ControlMain.GraphSetupMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechGraphBtn = True Then
                            ControlMain.GraphSetupMenuItem.Visible = True
                            ControlMain.GraphSetupMenuItem.Enabled = True
                        Else
                            ControlMain.GraphSetupMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    ' The tolerance item follows TechTolBtn under the same grey-out or hide rule
                    ' as the other ControlMain items.
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechTolBtn = True Then
                            ControlMain.ToleranceMenuItem.Enabled = True
                        Else
                            ControlMain.ToleranceMenuItem.Enabled = False
                        End If
                    Else
                        ' As with the other items, a refused TechTolBtn in hide mode leaves
                        ' ToleranceMenuItem's Enabled untouched. Switching back to grey-out mode
                        ' later writes Enabled but not Visible.
                        If MainStartup.Menus.TechTolBtn = True Then
                            ControlMain.ToleranceMenuItem.Visible = True
                            ControlMain.ToleranceMenuItem.Enabled = True
                        Else
                            ControlMain.ToleranceMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' SetupDataLoggingMenuItem follows TechDataBtn, while DataLogMenuItem and
                        ' ViewDataLogMenuItem below follow TechDataLogBtn and TechDataViewBtn. The
                        ' three logging items are decided separately.
                        If MainStartup.Menus.TechDataBtn = True Then
                            ControlMain.SetupDataLoggingMenuItem.Enabled = True
                        Else
                            ControlMain.SetupDataLoggingMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechDataBtn = True Then
                            ControlMain.SetupDataLoggingMenuItem.Visible = True
                            ControlMain.SetupDataLoggingMenuItem.Enabled = True
                        Else
                            ControlMain.SetupDataLoggingMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' DatabaseMenuItem depends on TechDatabaseBtn alone. None of the logging
                        ' or report rights around it affects it.
                        If MainStartup.Menus.TechDatabaseBtn = True Then
                            ControlMain.DatabaseMenuItem.Enabled = True
                        Else
                            ControlMain.DatabaseMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechDatabaseBtn = True Then
                            ControlMain.DatabaseMenuItem.Visible = True
                            ControlMain.DatabaseMenuItem.Enabled = True
                        Else
                            ControlMain.DatabaseMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' QAReportsMenuItem follows TechReportBtn. Viewing and configuring reports
                        ' have their own rights in the next two blocks, so granting this one does
                        ' not grant those.
                        If MainStartup.Menus.TechReportBtn = True Then
                            ControlMain.QAReportsMenuItem.Enabled = True
                        Else
                            ControlMain.QAReportsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechReportBtn = True Then
                            ControlMain.QAReportsMenuItem.Visible = True
                            ControlMain.QAReportsMenuItem.Enabled = True
                        Else
                            ControlMain.QAReportsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Example: in grey-out mode, TechReportBtn True and TechViewReportBtn
                        ' False leave QAReportsMenuItem enabled and ViewReportMenuItem greyed.
                        If MainStartup.Menus.TechViewReportBtn = True Then
                            ControlMain.ViewReportMenuItem.Enabled = True
                        Else
                            ControlMain.ViewReportMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechViewReportBtn = True Then
                            ControlMain.ViewReportMenuItem.Visible = True
                            ControlMain.ViewReportMenuItem.Enabled = True
                        Else
                            ControlMain.ViewReportMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' ConfigureReportMenuItem follows TechConfigReportBtn. Viewing reports can
                        ' be granted while configuring them stays greyed or hidden.
                        If MainStartup.Menus.TechConfigReportBtn = True Then
                            ControlMain.ConfigureReportMenuItem.Enabled = True
                        Else
                            ControlMain.ConfigureReportMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechConfigReportBtn = True Then
                            ControlMain.ConfigureReportMenuItem.Visible = True
                            ControlMain.ConfigureReportMenuItem.Enabled = True
                        Else
                            ControlMain.ConfigureReportMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Example: with the hide option on, TechDataLogBtn True and
                        ' TechDataViewBtn False show DataLogMenuItem, and the next block hides
                        ' ViewDataLogMenuItem.
                        If MainStartup.Menus.TechDataLogBtn = True Then
                            ControlMain.DataLogMenuItem.Enabled = True
                        Else
                            ControlMain.DataLogMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechDataLogBtn = True Then
                            ControlMain.DataLogMenuItem.Visible = True
                            ControlMain.DataLogMenuItem.Enabled = True
                        Else
                            ControlMain.DataLogMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' ViewDataLogMenuItem follows TechDataViewBtn only. Granting
                        ' TechDataLogBtn or TechDataBtn does not make it usable.
                        If MainStartup.Menus.TechDataViewBtn = True Then
                            ControlMain.ViewDataLogMenuItem.Enabled = True
                        Else
                            ControlMain.ViewDataLogMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechDataViewBtn = True Then
                            ControlMain.ViewDataLogMenuItem.Visible = True
                            ControlMain.ViewDataLogMenuItem.Enabled = True
                        Else
                            ControlMain.ViewDataLogMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' UserInputMenuItem is gated by TechBatchInfoBtn, while batch input, map
                        ' and setup each have their own right below.
                        If MainStartup.Menus.TechBatchInfoBtn = True Then
                            ControlMain.UserInputMenuItem.Enabled = True
                        Else
                            ControlMain.UserInputMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechBatchInfoBtn = True Then
                            ControlMain.UserInputMenuItem.Visible = True
                            ControlMain.UserInputMenuItem.Enabled = True
                        Else
                            ControlMain.UserInputMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Example in hide mode: TechBatchInfoBtn False with TechBatchInputBtn True
                        ' hides UserInputMenuItem in the block above and shows BatchInputMenuItem
                        ' here. Each is written on its own.
                        If MainStartup.Menus.TechBatchInputBtn = True Then
                            ControlMain.BatchInputMenuItem.Enabled = True
                        Else
                            ControlMain.BatchInputMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechBatchInputBtn = True Then
                            ControlMain.BatchInputMenuItem.Visible = True
                            ControlMain.BatchInputMenuItem.Enabled = True
                        Else
                            ControlMain.BatchInputMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' BatchMapMenuItem follows TechBatchMapBtn, separate from batch input and
                        ' batch setup. Any mix of the three batch rights is applied item by item.
                        If MainStartup.Menus.TechBatchMapBtn = True Then
                            ControlMain.BatchMapMenuItem.Enabled = True
                        Else
                            ControlMain.BatchMapMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechBatchMapBtn = True Then
                            ControlMain.BatchMapMenuItem.Visible = True
                            ControlMain.BatchMapMenuItem.Enabled = True
                        Else
                            ControlMain.BatchMapMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' BatchSetupMenuItem follows TechBatchSetupBtn. A technician can enter
                        ' batch data without being allowed to change the batch setup.
                        If MainStartup.Menus.TechBatchSetupBtn = True Then
                            ControlMain.BatchSetupMenuItem.Enabled = True
                        Else
                            ControlMain.BatchSetupMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechBatchSetupBtn = True Then
                            ControlMain.BatchSetupMenuItem.Visible = True
                            ControlMain.BatchSetupMenuItem.Enabled = True
                        Else
                            ControlMain.BatchSetupMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' DiagMenuItem follows TechDiagBtn under the same rule. A failure here
                        ' skips only this item, and the fast graph and alarm blocks still run.
                        If MainStartup.Menus.TechDiagBtn = True Then
                            ControlMain.DiagMenuItem.Enabled = True
                        Else
                            ControlMain.DiagMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechDiagBtn = True Then
                            ControlMain.DiagMenuItem.Visible = True
                            ControlMain.DiagMenuItem.Enabled = True
                        Else
                            ControlMain.DiagMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' FastGraphMenuItem is gated by TechFastBtn, not by TechGraphBtn or
                        ' TechTrendBtn. Each graph-related item needs its own right.
                        If MainStartup.Menus.TechFastBtn = True Then
                            ControlMain.FastGraphMenuItem.Enabled = True
                        Else
                            ControlMain.FastGraphMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechFastBtn = True Then
                            ControlMain.FastGraphMenuItem.Visible = True
                            ControlMain.FastGraphMenuItem.Enabled = True
                        Else
                            ControlMain.FastGraphMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' This is the last write of AnalogInputsMenuItem, so this block decides its final
                ' state.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechAnalogBtn = True Then
                            ControlMain.AnalogInputsMenuItem.Enabled = True
                        Else
                            ControlMain.AnalogInputsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechAnalogBtn = True Then
                            ControlMain.AnalogInputsMenuItem.Visible = True
                            ControlMain.AnalogInputsMenuItem.Enabled = True
                        Else
                            ControlMain.AnalogInputsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechAlarm14Btn = True Then
                            ' Alarms 1 to 4 are hidden, not greyed, when the right is refused or
                            ' when none of the four is exactly "Used". So the hide option makes no
                            ' difference to this item. A Nothing or any other text counts as
                            ' unused.
                            If (SetupInfoTemp.AlarmButton1 = "Used") Or (SetupInfoTemp.AlarmButton2 = "Used") Or (SetupInfoTemp.AlarmButton3 = "Used") Or (SetupInfoTemp.AlarmButton4 = "Used") Then
                                ' Example: AlarmButton1 "Not Used" and AlarmButton3 "Used" make
                                ' the Or True, so the item is enabled and shown. Or does not
                                ' short-circuit, so all four fields are read.
                                ControlMain.Alarms14MenuItem.Enabled = True
                                ControlMain.Alarms14MenuItem.Visible = True
                            Else
                                ' Only Visible is cleared here. Enabled keeps its earlier value
                                ' until the item is shown again, and then both are set to True.
                                ControlMain.Alarms14MenuItem.Visible = False
                            End If
                        Else
                            ' A refused right clears both Enabled and Visible, unlike the unused
                            ' case just above, which clears only Visible.
                            ControlMain.Alarms14MenuItem.Enabled = False
                            ControlMain.Alarms14MenuItem.Visible = False
                        End If
                    Else
                        If MainStartup.Menus.TechAlarm14Btn = True Then
                            ' This hide-mode branch matches the grey-out branch line for line. A
                            ' change to the alarm rule has to be made in both branches to keep the
                            ' two modes the same.
                            If (SetupInfoTemp.AlarmButton1 = "Used") Or (SetupInfoTemp.AlarmButton2 = "Used") Or (SetupInfoTemp.AlarmButton3 = "Used") Or (SetupInfoTemp.AlarmButton4 = "Used") Then
                                ControlMain.Alarms14MenuItem.Enabled = True
                                ControlMain.Alarms14MenuItem.Visible = True
                            Else
                                ControlMain.Alarms14MenuItem.Visible = False
                            End If
                        Else
                            ' As in grey-out mode, a refused TechAlarm14Btn disables and hides the
                            ' item without reading any AlarmButton field.
                            ControlMain.Alarms14MenuItem.Enabled = False
                            ControlMain.Alarms14MenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechAlarm58Btn = True Then
                            ' This follows the same rule as alarms 1 to 4, applied to alarm
                            ' buttons 5 to 8. The hide option makes no difference here either.
                            If (SetupInfoTemp.AlarmButton5 = "Used") Or (SetupInfoTemp.AlarmButton6 = "Used") Or (SetupInfoTemp.AlarmButton7 = "Used") Or (SetupInfoTemp.AlarmButton8 = "Used") Then
                                ' Example: AlarmButton5 to AlarmButton8 all "Not Used" make the Or
                                ' False, so even a granted TechAlarm58Btn leaves this item hidden.
                                ' Any one of them equal to "Used" shows and enables it.
                                ControlMain.Alarms58MenuItem.Enabled = True
                                ControlMain.Alarms58MenuItem.Visible = True
                            Else
                                ControlMain.Alarms58MenuItem.Visible = False
                            End If
                        Else
                            ' Refusing TechAlarm58Btn clears both properties, so the item is
                            ' hidden and disabled whatever the setup holds.
                            ControlMain.Alarms58MenuItem.Enabled = False
                            ControlMain.Alarms58MenuItem.Visible = False
                        End If
                    Else
                        If MainStartup.Menus.TechAlarm58Btn = True Then
                            ' This branch repeats the grey-out rule for alarms 5 to 8. Editing
                            ' only one branch would make the two modes treat the same inputs
                            ' differently.
                            If (SetupInfoTemp.AlarmButton5 = "Used") Or (SetupInfoTemp.AlarmButton6 = "Used") Or (SetupInfoTemp.AlarmButton7 = "Used") Or (SetupInfoTemp.AlarmButton8 = "Used") Then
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

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Adding a soak timer has its own right, separate from TechSoakBtn. A
                        ' technician can see soak timers without being able to add one.
                        If MainStartup.Menus.TechSoakAddBtn = True Then
                            ControlMain.AddSoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.AddSoakTimerMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSoakAddBtn = True Then
                            ' In hide mode, granting TechSoakAddBtn shows the add item even when
                            ' TechSoakBtn is refused and SoakTimerMenuItem is hidden. The two
                            ' items are written independently.
                            ControlMain.AddSoakTimerMenuItem.Visible = True
                            ControlMain.AddSoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.AddSoakTimerMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' Soak timer setup is gated by TechSoakSetBtn, independently of both
                        ' viewing and adding soak timers.
                        If MainStartup.Menus.TechSoakSetBtn = True Then
                            ControlMain.SoakTimerSetupMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerSetupMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSoakSetBtn = True Then
                            ' Example: TechSoakSetBtn True with TechSoakAddBtn False in hide mode
                            ' shows SoakTimerSetupMenuItem and leaves AddSoakTimerMenuItem hidden.
                            ControlMain.SoakTimerSetupMenuItem.Visible = True
                            ControlMain.SoakTimerSetupMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerSetupMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                ' This is the last write of SoakTimerMenuItem in this method, so its rule is the
                ' one that stands.
                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Enabled = False
                        End If
                    Else
                        ' This block runs after ProfileControl.Enable or Disable, so whatever
                        ' those calls do, SoakTimerMenuItem ends as TechSoakBtn and the hide
                        ' option set it here.
                        If MainStartup.Menus.TechSoakBtn = True Then
                            ControlMain.SoakTimerMenuItem.Visible = True
                            ControlMain.SoakTimerMenuItem.Enabled = True
                        Else
                            ControlMain.SoakTimerMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' LimitMenuItem follows TechLimitBtn. It does not depend on the alarm or
                        ' open-loop rights around it, or on any setup field.
                        If MainStartup.Menus.TechLimitBtn = True Then
                            ControlMain.LimitMenuItem.Enabled = True
                        Else
                            ControlMain.LimitMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechLimitBtn = True Then
                            ControlMain.LimitMenuItem.Visible = True
                            ControlMain.LimitMenuItem.Enabled = True
                        Else
                            ControlMain.LimitMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try


                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' OpenLoopDetectAlarmsMenuItem follows TechOpenLoopBtn, not the alarm
                        ' rights, and reads no AlarmButton field. It can be enabled when no alarm
                        ' button is in use.
                        If MainStartup.Menus.TechOpenLoopBtn = True Then
                            ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                        Else
                            ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechOpenLoopBtn = True Then
                            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = True
                            ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = True
                        Else
                            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

                Try
                    If MainStartup.Menus.HideMenuCkBx = False Then
                        ' SoftwareAlarmsMenuItem follows TechSoftAlarmsBtn. Like the open-loop
                        ' item, it ignores the setup's alarm buttons.
                        If MainStartup.Menus.TechSoftAlarmsBtn = True Then
                            ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                        Else
                            ControlMain.SoftwareAlarmsMenuItem.Enabled = False
                        End If
                    Else
                        If MainStartup.Menus.TechSoftAlarmsBtn = True Then
                            ControlMain.SoftwareAlarmsMenuItem.Visible = True
                            ControlMain.SoftwareAlarmsMenuItem.Enabled = True
                        Else
                            ' This is the last item. Every block swallows its own errors, so the
                            ' caller gets no sign of which items were updated and which kept their
                            ' earlier state.
                            ControlMain.SoftwareAlarmsMenuItem.Visible = False
                        End If
                    End If
                Catch
                End Try

            End If
        Catch
        End Try
    End Sub
End Class
