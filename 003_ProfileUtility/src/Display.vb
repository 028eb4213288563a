''' <summary>
''' Turns feature and permission flags into menu state and trims the permission trees shown on the
''' Security1 form. Menus and SecurityMenus work on a SetupInfo passed in: Menus shows or hides
''' items on a Main1 window, and SecurityMenus removes nodes from DetailTreeVw. The other routines
''' drive MainStartup's own menu items from the shared MainStartup.Menus object, and MainMenus also
''' removes nodes from NetworkTreeVw. DisplayAllMenus and F4InitMenus write node flags but read
''' none, so their effect shows only when MainMenus, Menus or SecurityMenus next read those flags.
''' Each tree edit in SecurityMenus and MainMenus, and each item block in the StartUp routines, sits
''' in its own Try with an empty Catch, so a missing node or object leaves that item as it was.
''' </summary>
Public Class Display

    ''' <summary>
    ''' Raises the SetupInfo node flags first, then maps each flag onto the visibility of a
    ''' ControlMain menu item, and some items are also limited by F4ChannelNumber. Almost every flag
    ''' is forced True first, so the result depends mostly on the alarm button strings,
    ''' F4ChannelNumber, ControlMain.ProfileUsed, the VarButton strings and
    ''' MainStartup.Menus.OpMain. The flags are written onto SetupInfoTemp itself.
    ''' </summary>
    Public Shared Sub Menus(ByVal SetupInfoTemp As SetupInfo, ControlMain As Main1)

        ' This method never clears Alarms14Node, so a True left from an earlier call survives even
        ' when none of buttons 1 to 4 reads Used. VB's Or evaluates all four comparisons; it does
        ' not stop at the first match.
        If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or
           SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
            SetupInfoTemp.Alarms14Node  = True
        End If

        ' Same rule for alarm buttons 5 to 8, which feed Alarms58Node.
        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or
           SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
            SetupInfoTemp.Alarms58Node  = True
        End If

        ' These flags are forced on before the checks below read them. In this call, those checks
        ' show their items unless a second condition rules them out, such as F4ChannelNumber,
        ' ProfileUsed or the VarButton strings.
        SetupInfoTemp.AlarmsNode = True
        SetupInfoTemp.SoakNode = True
        SetupInfoTemp.SoakAddNode = True
        SetupInfoTemp.SoakSetNode = True
        SetupInfoTemp.Limit1Node = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.SoftwareAlarmsNode = True
        SetupInfoTemp.ControlNode = True
        SetupInfoTemp.ProfileNode = True
        SetupInfoTemp.ViewProfileNode = True
        SetupInfoTemp.EditProfileNode = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.GraphNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.TuneNode = True
        SetupInfoTemp.PidSetsNode = True
        SetupInfoTemp.RemoteControlNode = True
        SetupInfoTemp.DatabaseNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.DataSetupNode = True
        SetupInfoTemp.DataLogNode = True
        SetupInfoTemp.ViewDataNode = True
        SetupInfoTemp.ProfileInfoNode = True
        SetupInfoTemp.ReportNode = True
        SetupInfoTemp.ViewReportNode = True
        SetupInfoTemp.ConfigReportNode = True
        SetupInfoTemp.SaveGraphNode = True
        SetupInfoTemp.AnalogNode = True
        SetupInfoTemp.BatchNode = True
        SetupInfoTemp.BatchInputNode = True
        SetupInfoTemp.BatchMapNode = True
        SetupInfoTemp.BatchSetupNode = True
        ' OpMain on the shared MainStartup.Menus object decides whether the profile controls on
        ' ControlMain are enabled; Profile.Utility.ProfileControl does the actual enabling or
        ' disabling.
        If MainStartup.Menus.OpMain = True Then
            Profile.Utility.ProfileControl.Enable(ControlMain)
        Else
            Profile.Utility.ProfileControl.Disable(ControlMain)
        End If

        If SetupInfoTemp.AlarmsNode = True Then
            ControlMain.AlarmsMenuItem.Visible = True
        Else
            ControlMain.AlarmsMenuItem.Visible = False
        End If

        ' Visibility needs both the flag and at least one of alarm buttons 1 to 4 reading Used.
        ' Because the button test is repeated here, the item is hidden when no button is in use,
        ' even if Alarms14Node was left True from an earlier call.
        If SetupInfoTemp.Alarms14Node = True Then
            If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or
               SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                ControlMain.Alarms14MenuItem.Visible = True
            Else
                ControlMain.Alarms14MenuItem.Visible = False
            End If
        Else
            ControlMain.Alarms14MenuItem.Visible = False
        End If

        If SetupInfoTemp.SoftwareAlarmsNode = True Then
            ControlMain.SoftwareAlarmsMenuItem.Visible = True
        Else
            ControlMain.SoftwareAlarmsMenuItem.Visible = False
        End If

        ' Comparison operators share one precedence level and bind tighter than And, so this reads
        ' as Alarms58Node And ((F4ChannelNumber = 0) = True). The alarm 5 to 8 item can therefore
        ' appear only on channel number 0. Example: with Alarms58Node True and channel 10, the
        ' comparison gives False and the item is hidden whatever the buttons say.
        If SetupInfoTemp.Alarms58Node And SetupInfoTemp.F4ChannelNumber = 0 = True Then
            If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or
               SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
                ControlMain.Alarms58MenuItem.Visible = True

            Else
                ControlMain.Alarms58MenuItem.Visible = False
            End If
        Else
            ControlMain.Alarms58MenuItem.Visible = False
        End If

        If SetupInfoTemp.SoakAddNode = True Then
            ControlMain.AddSoakTimerMenuItem.Visible = True
        Else
            ControlMain.AddSoakTimerMenuItem.Visible = False
        End If

        If SetupInfoTemp.SoakSetNode = True Then
            ControlMain.SoakTimerSetupMenuItem.Visible = True
        Else
            ControlMain.SoakTimerSetupMenuItem.Visible = False
        End If

        If SetupInfoTemp.SoakNode = True Then
            ControlMain.SoakTimerMenuItem.Visible = True
        Else
            ControlMain.SoakTimerMenuItem.Visible = False
        End If

        If SetupInfoTemp.ControlNode = True Then
            ControlMain.ControlMenuItem.Visible = True
        Else
            ControlMain.ControlMenuItem.Visible = False
        End If

        ' When ProfileNode is True but ProfileUsed is False, nothing is assigned, so
        ' ProfilesMenuItem keeps the visibility it already had; only a False ProfileNode hides it
        ' outright. The view and edit profile blocks below follow the same pattern.
        If SetupInfoTemp.ProfileNode = True Then
            If ControlMain.ProfileUsed = True Then
                ControlMain.ProfilesMenuItem.Visible = True
            End If
        Else
            ControlMain.ProfilesMenuItem.Visible = False
        End If

        If SetupInfoTemp.ViewProfileNode = True Then
            If ControlMain.ProfileUsed = True Then
                ControlMain.Profiles110MenuItem.Visible = True
            End If
        Else
            ControlMain.Profiles110MenuItem.Visible = False
        End If
        If SetupInfoTemp.EditProfileNode = True Then
            If ControlMain.ProfileUsed = True Then
                ControlMain.ProfileEditorMenuItem.Visible = True
            End If
        Else
            ControlMain.ProfileEditorMenuItem.Visible = False
        End If
        ' Open-loop detect alarms need channel number 0 as well as the flag; any other channel
        ' hides the item.
        If SetupInfoTemp.OpenLoopNode = True And SetupInfoTemp.F4ChannelNumber = 0 Then
            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = True
        Else
            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
        End If

        If SetupInfoTemp.GraphNode = True Then
            ControlMain.GraphSetupMenuItem.Visible = True
        Else
            ControlMain.GraphSetupMenuItem.Visible = False
        End If

        ' The user input and the three batch items follow ProfileInfoNode as a group. A second
        ' ProfileInfoNode block at the end of this method sets them again, and that later result
        ' is the one that stands.
        If SetupInfoTemp.ProfileInfoNode = True Then
            ControlMain.UserInputMenuItem.Visible = True
            ControlMain.BatchInputMenuItem.Visible = True
            ControlMain.BatchSetupMenuItem.Visible = True
            ControlMain.BatchMapMenuItem.Visible = True
        Else
            ControlMain.UserInputMenuItem.Visible = False
            ControlMain.BatchInputMenuItem.Visible = False
            ControlMain.BatchSetupMenuItem.Visible = False
            ControlMain.BatchMapMenuItem.Visible = False
        End If

        If SetupInfoTemp.SaveGraphNode = True Then
            ControlMain.ArchiveMenuItem.Visible = True
        Else
            ControlMain.ArchiveMenuItem.Visible = False
        End If

        ' And binds tighter than Or, so this reads TuneNode And (channel = 0 Or (channel > 9 And
        ' channel < 11)). Tuning is shown on channel 0 or on a value strictly between 9 and 11,
        ' which is 10 for a whole number. Channel 5 gives False Or (False And True) = False, so
        ' the item is hidden.
        If SetupInfoTemp.TuneNode = True And (SetupInfoTemp.F4ChannelNumber = 0 _
        Or SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
            ControlMain.TuningMenuItem.Visible = True
        Else
            ControlMain.TuningMenuItem.Visible = False
        End If

        ' Analog inputs use the same channel test as tuning: channel 0, or the value between 9 and
        ' 11, shows the item when AnalogNode is set.
        If SetupInfoTemp.AnalogNode = True And (SetupInfoTemp.F4ChannelNumber = 0 _
        Or SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
            ControlMain.AnalogInputsMenuItem.Visible = True
        Else
            ControlMain.AnalogInputsMenuItem.Visible = False
        End If

        ' Unlike tuning and analog inputs, PID sets are not offered on channel 0; only a channel
        ' strictly between 9 and 11 qualifies.
        If SetupInfoTemp.PidSetsNode = True And (SetupInfoTemp.F4ChannelNumber > 9 And SetupInfoTemp.F4ChannelNumber < 11) Then
            ControlMain.PIDSetsMenuItem.Visible = True
        Else
            ControlMain.PIDSetsMenuItem.Visible = False
        End If

        If SetupInfoTemp.SaveGraphNode = True Then
            ControlMain.ArchiveMenuItem.Visible = True
        Else
            ControlMain.ArchiveMenuItem.Visible = False
        End If

        ' Showing the reports item also enables it; hiding it leaves its Enabled state as it was.
        If SetupInfoTemp.ReportNode = True Then
            ControlMain.QAReportsMenuItem.Visible = True
            ControlMain.QAReportsMenuItem.Enabled = True
        Else
            ControlMain.QAReportsMenuItem.Visible = False
        End If

        ' This last SaveGraphNode check sets ArchiveMenuItem's final visibility and also enables
        ' the item when shown; when hidden, Enabled keeps its previous value.
        If SetupInfoTemp.SaveGraphNode = True Then
            ControlMain.ArchiveMenuItem.Visible = True
            ControlMain.ArchiveMenuItem.Enabled = True
        Else
            ControlMain.ArchiveMenuItem.Visible = False
        End If

        ' And binds tighter than Or, so the remote control item is hidden when all eight of
        ' VarButton5 to VarButton12 read Not Used, or when VarButton5 is Nothing. VB's = on
        ' strings treats Nothing as an empty string, so a Nothing button does not throw in the
        ' chain; it just fails to equal Not Used. Example: if only VarButton12 reads Used and
        ' VarButton5 is set, the first test is False and the ElseIf decides.
        If SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And
           SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And
           SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And
           SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used" Or SetupInfoTemp.VarButton5 Is Nothing Then
            ControlMain.RemoteControlMenuItem.Visible = False
        ElseIf SetupInfoTemp.RemoteControlNode = True And SetupInfoTemp.F4ChannelNumber = 0 Then
            ControlMain.RemoteControlMenuItem.Visible = True
            ControlMain.RemoteControlMenuItem.Enabled = True
        Else
            ControlMain.RemoteControlMenuItem.Visible = False
        End If

        If SetupInfoTemp.DatabaseNode = True Then
            ControlMain.DatabaseMenuItem.Visible = True
        Else
            ControlMain.DatabaseMenuItem.Visible = False
        End If

        ' When data logging is off, the status display is also switched to its off look: EnableLbl
        ' shows OFF in gray on a transparent back, and DataLogOffPxBx replaces DataLogPxBx. The
        ' True branch sets only the menu item's visibility and does not restore these controls.
        If SetupInfoTemp.DataLogNode = True Then
            ControlMain.DataLogMenuItem.Visible = True
        Else
            ControlMain.DataLogMenuItem.Visible = False
            ControlMain.EnableLbl.Text = "OFF"
            ControlMain.EnableLbl.ForeColor = Color.Gray
            ControlMain.EnableLbl.BackColor = Color.Transparent
            ControlMain.DataLogOffPxBx.Visible = True
            ControlMain.DataLogPxBx.Visible = False
        End If

        If SetupInfoTemp.ViewDataNode = True Then
            ControlMain.ViewDataLogMenuItem.Visible = True
        Else
            ControlMain.ViewDataLogMenuItem.Visible = False
        End If

        ' This repeated ProfileInfoNode block runs last, so it decides the final visibility of
        ' these items. Its Else branch does not set BatchSetupMenuItem, which keeps the state the
        ' earlier block gave it.
        If SetupInfoTemp.ProfileInfoNode = True Then
            ControlMain.UserInputMenuItem.Visible = True
            ControlMain.BatchInputMenuItem.Visible = True
            ControlMain.BatchMapMenuItem.Visible = True
            ControlMain.BatchSetupMenuItem.Visible = True
        Else
            ControlMain.UserInputMenuItem.Visible = False

            ControlMain.BatchInputMenuItem.Visible = False
            ControlMain.BatchMapMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Trims the Security1 detail tree to match the SetupInfo flags. A child flag that is on raises
    ''' its parent flag, and a child that is off has its node removed from under the parent. Where a
    ''' parent branch is removed (Alarms, DataLog), this happens only after all its children were
    ''' checked, so one granted child keeps the parent. This method only raises flags and never
    ''' clears them, and it never adds a node back.
    ''' </summary>
    Public Shared Sub SecurityMenus(ByVal SetupInfoTemp As SetupInfo)


        If SetupInfoTemp.SoftwareAlarmsNode = True Then
            SetupInfoTemp.AlarmsNode = True
        Else
            Try
                ' TreeNodeCollection's string indexer returns Nothing for a missing key. If the
                ' Alarms node is already gone, the .Nodes access throws and the empty Catch
                ' swallows it, because ContainsKey guards only the child lookup.
                If Security1.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("SoftwareAlarms") Then
                    Security1.DetailTreeVw.Nodes("Alarms").Nodes("SoftwareAlarms").Remove()
                End If
            Catch
            End Try
        End If

        ' Menus, DisplayAllMenus and F4InitMenus raise Alarms14Node when any of alarm buttons 1 to
        ' 4 reads Used; when it is on here, it keeps the Alarms parent.
        If SetupInfoTemp.Alarms14Node = True Then
            SetupInfoTemp.AlarmsNode = True

        Else
            Try
                If Security1.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("Alarms14") Then
                    Security1.DetailTreeVw.Nodes("Alarms").Nodes("Alarms14").Remove()
                End If
            Catch
            End Try
        End If

        ' Granting either soak child, add or setup, raises SoakNode on the SetupInfo.
        If SetupInfoTemp.SoakAddNode = True Then
            SetupInfoTemp.SoakNode = True

        Else
            Try
                ' The parent key carries a trailing space. Key lookups ignore case but not spaces,
                ' so this matches only a node whose key has the same trailing space. If there is
                ' none, the indexer returns Nothing, the access throws, and the child node is left
                ' in place.
                If Security1.DetailTreeVw.Nodes("SoakTimer ").Nodes.ContainsKey("SoakAdd") Then
                    Security1.DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakAdd").Remove()
                End If
            Catch
            End Try
        End If

        If SetupInfoTemp.SoakSetNode = True Then
            SetupInfoTemp.SoakNode = True

        Else
            Try
                If Security1.DetailTreeVw.Nodes("SoakTimer ").Nodes.ContainsKey("SoakSet") Then
                    Security1.DetailTreeVw.Nodes("SoakTimer ").Nodes("SoakSet").Remove()
                End If
            Catch
            End Try
        End If
        ' Limit1 and OpenLoop are two more children of Alarms; granting either one raises
        ' AlarmsNode and so keeps the Alarms branch below.
        If SetupInfoTemp.Limit1Node = True Then
            SetupInfoTemp.AlarmsNode = True
        Else
            Try
                If Security1.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("Limit1") Then
                    Security1.DetailTreeVw.Nodes("Alarms").Nodes("Limit1").Remove()
                End If
            Catch
            End Try
        End If

        If SetupInfoTemp.OpenLoopNode = True Then
            SetupInfoTemp.AlarmsNode = True
        Else
            Try
                If Security1.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("OpenLoop") Then
                    Security1.DetailTreeVw.Nodes("Alarms").Nodes("OpenLoop").Remove()
                End If
            Catch
            End Try
        End If

        ' Runs after the four Alarms children so that AlarmsNode reflects them. If SoftwareAlarms,
        ' Alarms14, Limit1 or OpenLoop was on, AlarmsNode is True by now and the whole Alarms
        ' branch stays. Example: with only Limit1Node True, the Limit1 check raises AlarmsNode,
        ' the other three children are removed, and Alarms survives holding just Limit1.
        If SetupInfoTemp.AlarmsNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("Alarms") Then
                    Security1.DetailTreeVw.Nodes("Alarms").Remove()
                End If
            Catch
            End Try
        End If

        ' Top-level features without child flags are kept or removed on their own flag.
        ' ContainsKey makes a repeat call harmless once the node is gone.
        If SetupInfoTemp.ControlNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("Control") Then
                    Security1.DetailTreeVw.Nodes("Control").Remove()
                End If
            Catch
            End Try
        End If

        If SetupInfoTemp.ProfileNode = True Then
        Else
            Try

                If Security1.DetailTreeVw.Nodes.ContainsKey("Profile") Then
                    Security1.DetailTreeVw.Nodes("Profile").Remove()
                End If
            Catch
            End Try
        End If

        If SetupInfoTemp.GraphNode = True Then
        Else
            Try

                If Security1.DetailTreeVw.Nodes.ContainsKey("Graph") Then
                    Security1.DetailTreeVw.Nodes("Graph").Remove()
                End If
            Catch
            End Try
        End If

        If SetupInfoTemp.TuneNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("Tuning") Then
                    Security1.DetailTreeVw.Nodes("Tuning").Remove()
                End If
            Catch
            End Try
        End If


        If SetupInfoTemp.ReportNode = True Then
        Else


        End If

        If SetupInfoTemp.RemoteControlNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("RemoteControl") Then
                    Security1.DetailTreeVw.Nodes("RemoteControl").Remove()
                End If
            Catch
            End Try
        End If


        If SetupInfoTemp.DatabaseNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("Database") Then
                    Security1.DetailTreeVw.Nodes("Database").Remove()
                End If
            Catch
            End Try
        End If

        ' The Tolerance permission sits under the Report node, not at the top level. If Report is
        ' missing, the lookup throws and the Catch ignores it.
        If SetupInfoTemp.TolNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes("Report").Nodes.ContainsKey("Tolerance") Then
                    Security1.DetailTreeVw.Nodes("Report").Nodes("Tolerance").Remove()
                End If
            Catch
            End Try
        End If

        ' Each DataLog child raises DataLogNode before the DataLog parent check below, so a
        ' granted DataSetup or ViewData keeps the parent branch.
        If SetupInfoTemp.DataSetupNode = True Then
            SetupInfoTemp.DataLogNode = True

        Else
            Try
                If Security1.DetailTreeVw.Nodes("DataLog").Nodes.ContainsKey("DataSetup") Then
                    Security1.DetailTreeVw.Nodes("DataLog").Nodes("DataSetup").Remove()
                End If
            Catch
            End Try
        End If
        If SetupInfoTemp.ViewDataNode = True Then
            SetupInfoTemp.DataLogNode = True

        Else
            Try
                If Security1.DetailTreeVw.Nodes("DataLog").Nodes.ContainsKey("ViewData") Then
                    Security1.DetailTreeVw.Nodes("DataLog").Nodes("ViewData").Remove()
                End If
            Catch
            End Try
        End If

        ' The whole DataLog branch is removed only when neither child raised the flag and it was
        ' not already True on entry.
        If SetupInfoTemp.DataLogNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("DataLog") Then
                    Security1.DetailTreeVw.Nodes("DataLog").Remove()
                End If
            Catch
            End Try
        End If

        ' Either report child, view or config, raises ReportNode on the SetupInfo, in the same way
        ' the other child checks raise their parents.
        If SetupInfoTemp.ViewReportNode = True Then
            SetupInfoTemp.ReportNode = True
        End If

        If SetupInfoTemp.TolNode = True Then
            SetupInfoTemp.TolNode  = True
        End If

        If SetupInfoTemp.ConfigReportNode = True Then
            SetupInfoTemp.ReportNode = True
        End If


        ' The Batch branch follows ProfileInfoNode, the same flag that drives the user and batch
        ' menu items in Menus, and not the Batch* flags.
        If SetupInfoTemp.ProfileInfoNode = True Then
        Else
            Try
                If Security1.DetailTreeVw.Nodes.ContainsKey("Batch") Then
                    Security1.DetailTreeVw.Nodes("Batch").Remove()
                End If
            Catch
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Sets the main window menus for a first run. Settings and the device-adding items are shown
    ''' and enabled, and File is enabled. Editing, removal, trend, security, login, logout, web
    ''' server, quality and remote PC items are hidden. AddNewD4TOnlineMenuItem and
    ''' EditD4TConfigurationMenuItem get only Enabled set, so they keep whatever visibility they
    ''' already had.
    ''' </summary>
    Public Shared Sub FirstTimeMenus()

        MainStartup.SettingsMenuItem.Visible = True
        MainStartup.AddF4TMenuItem.Visible = True
        MainStartup.AddNewF4MenuItem.Visible = True

        MainStartup.AddNewPMMenuItem.Visible = True
        MainStartup.SettingsMenuItem.Enabled = True
        MainStartup.AddF4TMenuItem.Enabled = True
        MainStartup.AddNewF4MenuItem.Enabled = True
        MainStartup.AddNewPMMenuItem.Enabled = True
        MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
        MainStartup.EditD4TConfigurationMenuItem.Enabled = True
        MainStartup.EditF4TMenuItem.Visible = False
        MainStartup.EmailMenuItem.Visible = False
        MainStartup.RemoveF4TMenuItem.Visible = False
        MainStartup.HistTrendMenuItem.Visible = False
        MainStartup.SecurityMenuItem.Visible = False

        MainStartup.LoginMenuItem1.Visible = False
        MainStartup.WebServerMenuItem.Visible = False
        MainStartup.QualityControlMenuItem.Visible = False
        MainStartup.RemotePCMenuItem.Visible = False
        MainStartup.LogoutMenuItem.Visible = False
        MainStartup.FileMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets the pre-login state: Settings, Login and File stay enabled, and the other main items
    ''' listed are disabled. Only Enabled is touched, so items hidden earlier (for example by
    ''' FirstTimeMenus) stay hidden, and LogoutMenuItem is not changed.
    ''' </summary>
    Public Shared Sub StartUpMenus()

        MainStartup.SettingsMenuItem.Enabled = True
        MainStartup.AddF4TMenuItem.Enabled = False
        MainStartup.AddNewF4MenuItem.Enabled = False
        MainStartup.AddNewPMMenuItem.Enabled = False
        MainStartup.EditF4TMenuItem.Enabled = False
        MainStartup.EmailMenuItem.Enabled = False
        MainStartup.EditD4TConfigurationMenuItem.Enabled = False
        MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
        MainStartup.RemoveF4TMenuItem.Enabled = False
        MainStartup.HistTrendMenuItem.Enabled = False
        MainStartup.SecurityMenuItem.Enabled = False
        MainStartup.ProfileEditorMenuItem.Enabled = False
        MainStartup.LoginMenuItem1.Enabled = True
        MainStartup.QualityControlMenuItem.Enabled = False
        MainStartup.WebServerMenuItem.Enabled = False
        MainStartup.RemotePCMenuItem.Enabled = False
        MainStartup.FileMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Applies the Op* flags to the main menu. HideMenuCkBx picks the mode for every item: False
    ''' enables or disables items and leaves visibility alone, and True shows or hides them and
    ''' leaves Enabled alone. Switching modes between calls does not undo the other property, so an
    ''' item disabled in one call stays disabled after a later call that only shows it. Each item
    ''' has its own Try, so a failing read skips only that item.
    ''' </summary>
    Public Shared Sub StartUpOpMenus()
        Try
            ' Example: HideMenuCkBx False with OpF4TBtn False disables AddF4TMenuItem but leaves
            ' it on screen; with HideMenuCkBx True, the same flag hides it instead and leaves its
            ' Enabled state as it was.
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.OpF4TBtn = True Then
                    MainStartup.AddF4TMenuItem.Enabled = True
                Else
                    MainStartup.AddF4TMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpF4TBtn = True Then
                    MainStartup.AddF4TMenuItem.Visible = True
                Else
                    MainStartup.AddF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try

        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.OpPMBtn = True Then
                    MainStartup.AddNewPMMenuItem.Enabled = True
                Else
                    MainStartup.AddNewPMMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpPMBtn = True Then
                    MainStartup.AddNewPMMenuItem.Visible = True
                Else
                    MainStartup.AddNewPMMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.EditF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.EmailMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' The trend flag drives HistTrendMenuItem.
                If MainStartup.Menus.OpTrendBtn = True Then
                    MainStartup.HistTrendMenuItem.Enabled = True
                Else
                    MainStartup.HistTrendMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpTrendBtn = True Then
                    MainStartup.HistTrendMenuItem.Visible = True
                Else
                    MainStartup.HistTrendMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' The offline profile flag drives ProfileEditorMenuItem.
                If MainStartup.Menus.OpOfflineProfileBtn = True Then
                    MainStartup.ProfileEditorMenuItem.Enabled = True
                Else
                    MainStartup.ProfileEditorMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpOfflineProfileBtn = True Then
                    MainStartup.ProfileEditorMenuItem.Visible = True
                Else
                    MainStartup.ProfileEditorMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' The secure flag drives SecurityMenuItem.
                If MainStartup.Menus.OpSecureBtn = True Then
                    MainStartup.SecurityMenuItem.Enabled = True
                Else
                    MainStartup.SecurityMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpSecureBtn = True Then
                    MainStartup.SecurityMenuItem.Visible = True
                Else
                    MainStartup.SecurityMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.WebServerMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.FileMenuItem.Visible = False
                End If
            End If
            ' Runs after either mode's branch: when OpFileBtn holds Nothing, the File item is
            ' enabled, so File stays usable with no flag value. In hide mode it is then enabled
            ' while keeping whatever visibility the branch above chose.
            If MainStartup.Menus.OpFileBtn Is Nothing Then
                MainStartup.FileMenuItem.Enabled = True
            End If
        Catch
        End Try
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
                Else
                    MainStartup.QualityControlMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.RemotePCMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.RemoveF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' OpF4Btn drives AddNewF4MenuItem, which is separate from AddF4TMenuItem handled
                ' by OpF4TBtn at the top.
                If MainStartup.Menus.OpF4Btn = True Then
                    MainStartup.AddNewF4MenuItem.Enabled = True
                Else
                    MainStartup.AddNewF4MenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpF4Btn = True Then
                    MainStartup.AddNewF4MenuItem.Visible = True
                Else
                    MainStartup.AddNewF4MenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' The add and edit D4T flags drive AddNewD4TOnlineMenuItem and
                ' EditD4TConfigurationMenuItem in the same two modes.
                If MainStartup.Menus.OpAddD4TBtn = True Then
                    MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                Else
                    MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.OpAddD4TBtn = True Then
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                Else
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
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
                Else
                    MainStartup.EditD4TConfigurationMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same scheme as StartUpOpMenus, driven by the Tech* flags on MainStartup.Menus. Item for
    ''' item, it sets the same menu items under the same HideMenuCkBx modes, and each item again has
    ''' its own Try with an empty Catch.
    ''' </summary>
    Public Shared Sub StartUpTechMenus()
        Try
            ' HideMenuCkBx is read again in every block. Every item in one call uses the mode the
            ' flag holds at the moment its block runs.
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechF4TBtn = True Then
                    MainStartup.AddF4TMenuItem.Enabled = True
                Else
                    MainStartup.AddF4TMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechF4TBtn = True Then
                    MainStartup.AddF4TMenuItem.Visible = True
                Else
                    MainStartup.AddF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try

        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechPMBtn = True Then
                    MainStartup.AddNewPMMenuItem.Enabled = True
                Else
                    MainStartup.AddNewPMMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechPMBtn = True Then
                    MainStartup.AddNewPMMenuItem.Visible = True
                Else
                    MainStartup.AddNewPMMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechEditF4TBtn = True Then
                    MainStartup.EditF4TMenuItem.Enabled = True
                Else
                    MainStartup.EditF4TMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechEditF4TBtn = True Then
                    MainStartup.EditF4TMenuItem.Visible = True
                Else
                    MainStartup.EditF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechEmailBtn = True Then
                    MainStartup.EmailMenuItem.Enabled = True
                Else
                    MainStartup.EmailMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechEmailBtn = True Then
                    MainStartup.EmailMenuItem.Visible = True
                Else
                    MainStartup.EmailMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' TechTrendBtn drives HistTrendMenuItem.
                If MainStartup.Menus.TechTrendBtn = True Then
                    MainStartup.HistTrendMenuItem.Enabled = True
                Else
                    MainStartup.HistTrendMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechTrendBtn = True Then
                    MainStartup.HistTrendMenuItem.Visible = True
                Else
                    MainStartup.HistTrendMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' TechOfflineProfileBtn drives ProfileEditorMenuItem.
                If MainStartup.Menus.TechOfflineProfileBtn = True Then
                    MainStartup.ProfileEditorMenuItem.Enabled = True
                Else
                    MainStartup.ProfileEditorMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechOfflineProfileBtn = True Then
                    MainStartup.ProfileEditorMenuItem.Visible = True
                Else
                    MainStartup.ProfileEditorMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' TechSecureBtn drives SecurityMenuItem.
                If MainStartup.Menus.TechSecureBtn = True Then
                    MainStartup.SecurityMenuItem.Enabled = True
                Else
                    MainStartup.SecurityMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechSecureBtn = True Then
                    MainStartup.SecurityMenuItem.Visible = True
                Else
                    MainStartup.SecurityMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechWebBtn = True Then
                    MainStartup.WebServerMenuItem.Enabled = True
                Else
                    MainStartup.WebServerMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechWebBtn = True Then
                    MainStartup.WebServerMenuItem.Visible = True
                Else
                    MainStartup.WebServerMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechFileBtn = True Then
                    MainStartup.FileMenuItem.Enabled = True
                Else
                    MainStartup.FileMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechFileBtn = True Then
                    MainStartup.FileMenuItem.Visible = True
                Else
                    MainStartup.FileMenuItem.Visible = False
                End If
            End If
            ' As in the operator routine, a Nothing TechFileBtn enables File after the mode
            ' branch, whatever that branch did.
            If MainStartup.Menus.TechFileBtn Is Nothing Then
                MainStartup.FileMenuItem.Enabled = True
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechQualityBtn = True Then
                    MainStartup.QualityControlMenuItem.Enabled = True
                Else
                    MainStartup.QualityControlMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechQualityBtn = True Then
                    MainStartup.QualityControlMenuItem.Visible = True
                Else
                    MainStartup.QualityControlMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechRemotePCBtn = True Then
                    MainStartup.RemotePCMenuItem.Enabled = True
                Else
                    MainStartup.RemotePCMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechRemotePCBtn = True Then
                    MainStartup.RemotePCMenuItem.Visible = True
                Else
                    MainStartup.RemotePCMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechRemoveF4TBtn = True Then
                    MainStartup.RemoveF4TMenuItem.Enabled = True
                Else
                    MainStartup.RemoveF4TMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechRemoveF4TBtn = True Then
                    MainStartup.RemoveF4TMenuItem.Visible = True
                Else
                    MainStartup.RemoveF4TMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' TechF4Btn drives AddNewF4MenuItem; TechF4TBtn at the top drives the separate
                ' AddF4TMenuItem.
                If MainStartup.Menus.TechF4Btn = True Then
                    MainStartup.AddNewF4MenuItem.Enabled = True
                Else
                    MainStartup.AddNewF4MenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechF4Btn = True Then
                    MainStartup.AddNewF4MenuItem.Visible = True
                Else
                    MainStartup.AddNewF4MenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                ' The two D4T flags below drive AddNewD4TOnlineMenuItem and
                ' EditD4TConfigurationMenuItem.
                If MainStartup.Menus.TechAddD4TBtn = True Then
                    MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
                Else
                    MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechAddD4TBtn = True Then
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = True
                Else
                    MainStartup.AddNewD4TOnlineMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.HideMenuCkBx = False Then
                If MainStartup.Menus.TechEditD4TBtn = True Then
                    MainStartup.EditD4TConfigurationMenuItem.Enabled = True
                Else
                    MainStartup.EditD4TConfigurationMenuItem.Enabled = False
                End If
            Else
                If MainStartup.Menus.TechEditD4TBtn = True Then
                    MainStartup.EditD4TConfigurationMenuItem.Visible = True
                Else
                    MainStartup.EditD4TConfigurationMenuItem.Visible = False
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Applies the Sup* flags through Enabled only: HideMenuCkBx is not read and no item is shown
    ''' or hidden. Each item uses two separate Ifs, so it changes only when its flag compares equal
    ''' to True or to False. If neither comparison holds, Enabled is left as it was; if a comparison
    ''' throws, the item's Catch swallows the exception.
    ''' </summary>
    Public Shared Sub StartUpSupMenus()
        Try
            If MainStartup.Menus.SupF4TBtn = True Then
                MainStartup.AddF4TMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupF4TBtn = False Then
                MainStartup.AddF4TMenuItem.Enabled = False
            End If
        Catch
        End Try

        Try

            If MainStartup.Menus.SupPMBtn = True Then
                MainStartup.AddNewPMMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupPMBtn = False Then
                MainStartup.AddNewPMMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupEditF4TBtn = True Then
                MainStartup.EditF4TMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupEditF4TBtn = False Then
                MainStartup.EditF4TMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupEmailBtn = True Then
                MainStartup.EmailMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupEmailBtn = False Then
                MainStartup.EmailMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            ' SupTrendBtn drives HistTrendMenuItem.
            If MainStartup.Menus.SupTrendBtn = True Then
                MainStartup.HistTrendMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupTrendBtn = False Then
                MainStartup.HistTrendMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupSecureBtn = True Then
                MainStartup.SecurityMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupSecureBtn = False Then
                MainStartup.SecurityMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            ' SupOfflineProfileBtn drives ProfileEditorMenuItem.
            If MainStartup.Menus.SupOfflineProfileBtn = True Then
                MainStartup.ProfileEditorMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupOfflineProfileBtn = False Then
                MainStartup.ProfileEditorMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupWebBtn = True Then
                MainStartup.WebServerMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupWebBtn = False Then
                MainStartup.WebServerMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupFileBtn = True Then
                MainStartup.FileMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupFileBtn = False Then
                MainStartup.FileMenuItem.Enabled = False
            End If
            ' Checked last, so a Nothing SupFileBtn enables File whatever the two tests above did.
            If MainStartup.Menus.SupFileBtn Is Nothing Then
                MainStartup.FileMenuItem.Enabled = True
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupQualityBtn = True Then
                MainStartup.QualityControlMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupQualityBtn = False Then
                MainStartup.QualityControlMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupRemotePCBtn = True Then
                MainStartup.RemotePCMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupRemotePCBtn = False Then
                MainStartup.RemotePCMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupRemoveF4TBtn = True Then
                MainStartup.RemoveF4TMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupRemoveF4TBtn = False Then
                MainStartup.RemoveF4TMenuItem.Enabled = False
            End If
        Catch

        End Try
        Try
            ' SupF4Btn drives AddNewF4MenuItem, which is distinct from AddF4TMenuItem driven by
            ' SupF4TBtn.
            If MainStartup.Menus.SupF4Btn = True Then
                MainStartup.AddNewF4MenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupF4Btn = False Then
                MainStartup.AddNewF4MenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupPMBtn = True Then
                MainStartup.AddNewPMMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupPMBtn = False Then
                MainStartup.AddNewPMMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            ' The two D4T flags below drive AddNewD4TOnlineMenuItem and
            ' EditD4TConfigurationMenuItem.
            If MainStartup.Menus.SupAddD4TBtn = True Then
                MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupAddD4TBtn = False Then
                MainStartup.AddNewD4TOnlineMenuItem.Enabled = False
            End If
        Catch
        End Try
        Try
            If MainStartup.Menus.SupEditD4TBtn = True Then
                MainStartup.EditD4TConfigurationMenuItem.Enabled = True
            End If
            If MainStartup.Menus.SupEditD4TBtn = False Then
                MainStartup.EditD4TConfigurationMenuItem.Enabled = False
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Grants everything. It raises the MainStartup.Menus node flags listed here, enables and shows
    ''' most main menu items including login and logout, and raises the SetupInfo feature flags. It
    ''' calls neither MainMenus nor Menus, so the trees and controller menus change only when those
    ''' routines next read the flags.
    ''' </summary>
    Public Shared Sub DisplayAllMenus(ByVal SetupInfoTemp As SetupInfo)
        MainStartup.Menus.SettingsNode      = True
        MainStartup.Menus.NewF4TNode= True
        MainStartup.Menus.NewF4Node= True
        MainStartup.Menus.NewPMNode= True
        MainStartup.Menus.Comms3Node= True
        MainStartup.Menus.Sensor3Node= True
        MainStartup.Menus.Var3Node= True
        MainStartup.Menus.CellNode= True
        MainStartup.Menus.EmailNode= True
        MainStartup.Menus.RemoveF4Node= True
        MainStartup.Menus.HistNode= True
        MainStartup.Menus.AddRMSNode= True
        MainStartup.Menus.EditRMSNode= True
        MainStartup.Menus.RemoveRMSNode= True
        MainStartup.Menus.MonitorValuesNode= True
        MainStartup.Menus.SecurityNode= True
        MainStartup.Menus.ScanNode= True
        MainStartup.Menus.WebNode= True
        MainStartup.Menus.QualityNode= True
        MainStartup.Menus.RemotePCNode= True
        MainStartup.Menus.GroupNode= True
        MainStartup.Menus.SetGroupNode= True
        MainStartup.Menus.ScanGroupNode= True
        MainStartup.Menus.EditF4Node= True
        MainStartup.Menus.EditD4TNode= True
        MainStartup.Menus.AddD4TNode= True
        MainStartup.Menus.FileNode= True
        MainStartup.Menus.RemotePCNode= True
        ' AddNewD4TOnlineMenuItem and EditD4TConfigurationMenuItem are enabled but their
        ' visibility is not set below. FileMenuItem and ProfileEditorMenuItem are not touched by
        ' this routine.
        MainStartup.SettingsMenuItem.Enabled = True
        MainStartup.AddF4TMenuItem.Enabled = True
        MainStartup.AddNewF4MenuItem.Enabled = True
        MainStartup.AddNewPMMenuItem.Enabled = True
        MainStartup.EditF4TMenuItem.Enabled = True
        MainStartup.EmailMenuItem.Enabled = True
        MainStartup.AddNewD4TOnlineMenuItem.Enabled = True
        MainStartup.EditD4TConfigurationMenuItem.Enabled = True
        MainStartup.RemoveF4TMenuItem.Enabled = True
        MainStartup.HistTrendMenuItem.Enabled = True
        MainStartup.SecurityMenuItem.Enabled = True
        MainStartup.RemotePCMenuItem.Enabled = True
        MainStartup.WebServerMenuItem.Enabled = True
        MainStartup.QualityControlMenuItem.Enabled = True


        MainStartup.SettingsMenuItem.Visible = True
        MainStartup.AddF4TMenuItem.Visible = True
        MainStartup.AddNewF4MenuItem.Visible = True
        MainStartup.AddNewPMMenuItem.Visible = True
        MainStartup.EditF4TMenuItem.Visible = True
        MainStartup.EmailMenuItem.Visible = True
        MainStartup.RemoveF4TMenuItem.Visible = True
        MainStartup.HistTrendMenuItem.Visible = True
        MainStartup.SecurityMenuItem.Visible = True
        MainStartup.WebServerMenuItem.Visible = True
        MainStartup.QualityControlMenuItem.Visible = True

        MainStartup.RemotePCMenuItem.Visible = True
        ' Login and logout are both shown and enabled together here, whereas FirstTimeMenus hides
        ' both.
        MainStartup.LoginMenuItem1.Visible = True
        MainStartup.LogoutMenuItem.Visible = True
        MainStartup.LoginMenuItem1.Enabled = True
        MainStartup.LogoutMenuItem.Enabled = True
        ' Alarms14Node and Alarms58Node are raised only when a matching alarm button reads Used,
        ' unlike the unconditional flags that follow; an earlier True is kept either way.
        If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or
           SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
            SetupInfoTemp.Alarms14Node  = True
        End If

        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or
           SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
            SetupInfoTemp.Alarms58Node  = True
        End If


        SetupInfoTemp.AlarmsNode = True
        SetupInfoTemp.SoakNode = True
        SetupInfoTemp.SoakAddNode = True
        SetupInfoTemp.SoakSetNode = True
        SetupInfoTemp.Limit1Node = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.SoftwareAlarmsNode = True
        SetupInfoTemp.ControlNode = True
        SetupInfoTemp.ProfileNode = True
        SetupInfoTemp.ViewProfileNode = True
        SetupInfoTemp.EditProfileNode = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.GraphNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.TuneNode = True
        SetupInfoTemp.PidSetsNode = True
        SetupInfoTemp.RemoteControlNode = True
        SetupInfoTemp.DatabaseNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.DataSetupNode = True
        SetupInfoTemp.DataLogNode = True
        SetupInfoTemp.ViewDataNode = True
        SetupInfoTemp.ProfileInfoNode = True
        SetupInfoTemp.ReportNode = True
        SetupInfoTemp.ViewReportNode = True
        SetupInfoTemp.ConfigReportNode = True
        SetupInfoTemp.SaveGraphNode = True
        SetupInfoTemp.AnalogNode = True
        SetupInfoTemp.RemoteControlNode = True
        SetupInfoTemp.BatchNode = True
        SetupInfoTemp.BatchInputNode = True
        SetupInfoTemp.BatchMapNode = True
        SetupInfoTemp.BatchSetupNode = True
    End Sub
    ''' <summary>
    ''' Works like DisplayAllMenus but changes no main menu item other than login and logout. It
    ''' raises the MainStartup.Menus node flags listed here and leaves GroupNode, SetGroupNode and
    ''' ScanGroupNode as they were. It also raises the SetupInfo feature flags, with the two
    ''' alarm-group flags still depending on the alarm button strings.
    ''' </summary>
    Public Shared Sub F4InitMenus(ByVal SetupInfoTemp As SetupInfo)
        MainStartup.Menus.SettingsNode = True
        MainStartup.Menus.NewF4TNode = True
        MainStartup.Menus.NewF4Node = True
        MainStartup.Menus.NewPMNode = True
        MainStartup.Menus.Comms3Node = True
        MainStartup.Menus.Sensor3Node = True
        MainStartup.Menus.Var3Node = True
        MainStartup.Menus.CellNode = True
        MainStartup.Menus.EmailNode = True
        MainStartup.Menus.RemoveF4Node = True
        MainStartup.Menus.HistNode = True
        MainStartup.Menus.AddRMSNode = True
        MainStartup.Menus.EditRMSNode = True
        MainStartup.Menus.RemoveRMSNode = True
        MainStartup.Menus.MonitorValuesNode = True
        MainStartup.Menus.SecurityNode = True
        MainStartup.Menus.ScanNode = True
        MainStartup.Menus.WebNode = True
        MainStartup.Menus.FileNode = True
        MainStartup.Menus.QualityNode = True
        MainStartup.Menus.RemotePCNode = True
        MainStartup.Menus.EditF4Node = True
        MainStartup.Menus.EditD4TNode = True
        MainStartup.Menus.AddD4TNode = True

        ' Same rule as elsewhere in this class: any Used button among 1 to 4 raises Alarms14Node,
        ' and buttons 5 to 8 do the same for Alarms58Node.
        If SetupInfoTemp.AlarmButton1  = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or
               SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
            SetupInfoTemp.Alarms14Node  = True
        End If

        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or
            SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
            SetupInfoTemp.Alarms58Node  = True
        End If

        SetupInfoTemp.AlarmsNode = True
        SetupInfoTemp.Limit1Node = True
        SetupInfoTemp.SoakNode = True
        SetupInfoTemp.SoakAddNode = True
        SetupInfoTemp.SoakSetNode = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.SoftwareAlarmsNode = True
        SetupInfoTemp.ControlNode = True
        SetupInfoTemp.ProfileNode = True
        SetupInfoTemp.ViewProfileNode = True
        SetupInfoTemp.EditProfileNode = True
        SetupInfoTemp.OpenLoopNode = True
        SetupInfoTemp.GraphNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.TuneNode = True
        SetupInfoTemp.PidSetsNode = True
        SetupInfoTemp.RemoteControlNode = True
        SetupInfoTemp.DatabaseNode = True
        SetupInfoTemp.TolNode = True
        SetupInfoTemp.DataSetupNode = True
        SetupInfoTemp.DataLogNode = True
        SetupInfoTemp.ViewDataNode = True
        SetupInfoTemp.DataLogNode = True
        SetupInfoTemp.ProfileInfoNode = True
        SetupInfoTemp.ReportNode = True
        SetupInfoTemp.ViewReportNode = True
        SetupInfoTemp.ConfigReportNode = True
        SetupInfoTemp.SaveGraphNode = True
        SetupInfoTemp.AnalogNode = True
        SetupInfoTemp.BatchNode = True
        SetupInfoTemp.BatchInputNode = True
        SetupInfoTemp.BatchMapNode = True
        SetupInfoTemp.BatchSetupNode = True
        ' The other main items change only once MainMenus reads the flags raised above; login and
        ' logout are set directly.
        MainStartup.LoginMenuItem1.Visible = True
        MainStartup.LogoutMenuItem.Visible = True
        MainStartup.LoginMenuItem1.Enabled = True
        MainStartup.LogoutMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows or hides each main menu item from its MainStartup.Menus flag, and for each checked
    ''' flag that is off also removes the matching node from Security1.NetworkTreeVw. A flag that is
    ''' on only sets Visible, so a node removed by an earlier call is not restored. Each removal
    ''' sits in its own Try with an empty Catch, so a node that is already gone is skipped silently.
    ''' </summary>
    Public Shared Sub MainMenus()
        If MainStartup.Menus.NewF4TNode = True Then
            MainStartup.AddF4TMenuItem.Visible = True
        Else
            Try
                ' The children under Settings are looked up without ContainsKey and without an
                ' IsHandleCreated check. A missing Settings or child node makes the indexer return
                ' Nothing, the Remove call throws, and the Catch skips it.
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("NewF4T").Remove()
            Catch
            End Try
            MainStartup.AddF4TMenuItem.Visible = False
        End If
        If MainStartup.Menus.NewF4Node = True Then
            MainStartup.AddNewF4MenuItem.Visible = True
        Else
            MainStartup.AddNewF4MenuItem.Visible = False
            Try
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("NewF4").Remove()
            Catch
            End Try
        End If
        If MainStartup.Menus.NewPMNode = True Then
            MainStartup.AddNewPMMenuItem.Visible = True
        Else
            MainStartup.AddNewPMMenuItem.Visible = False

            Try
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("NewPM").Remove()
            Catch
            End Try
        End If
        If MainStartup.Menus.EditF4Node = True Then
            MainStartup.EditF4TMenuItem.Visible = True
        Else
            MainStartup.EditF4TMenuItem.Visible = False
            Try
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("EditF4T").Remove()
            Catch
            End Try
        End If
        If MainStartup.Menus.EmailNode = True Then
            MainStartup.EmailMenuItem.Visible = True
        Else
            MainStartup.EmailMenuItem.Visible = False
            Try
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("Email").Remove()
            Catch
            End Try
        End If
        If MainStartup.Menus.RemoveF4Node = True Then
            MainStartup.RemoveF4TMenuItem.Visible = True
        Else
            MainStartup.RemoveF4TMenuItem.Visible = False
            Try
                Security1.NetworkTreeVw.Nodes("Settings").Nodes("RemoveF4").Remove()
            Catch
            End Try
        End If
        ' Settings is checked after its NewF4T, NewF4, NewPM, EditF4T, Email and RemoveF4
        ' children, so those children are tried against the node before it may be removed as a
        ' whole.
        If MainStartup.Menus.SettingsNode = True Then
            MainStartup.SettingsMenuItem.Visible = True

        Else
            MainStartup.SettingsMenuItem.Visible = False

            Try
                ' Top-level nodes are removed only when Security1's window handle exists;
                ' otherwise the node stays and only the menu item is hidden.
                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("Settings").Remove()
                End If
            Catch
            End Try
        End If


        ' HistNode controls both HistTrendMenuItem and the tree node keyed Historical.
        If MainStartup.Menus.HistNode = True Then
            MainStartup.HistTrendMenuItem.Visible = True

        Else
            MainStartup.HistTrendMenuItem.Visible = False
            Try
                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("Historical").Remove()
                End If
            Catch
            End Try
        End If

        ' RemotePCNode controls RemotePCMenuItem and the RemotePC node, under the same handle
        ' check.
        If MainStartup.Menus.RemotePCNode = True Then
            MainStartup.RemotePCMenuItem.Visible = True
        Else
            MainStartup.RemotePCMenuItem.Visible = False
            Try
                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("RemotePC").Remove()
                End If
            Catch
            End Try
        End If

        ' SecurityNode controls SecurityMenuItem and the Security node.
        If MainStartup.Menus.SecurityNode = True Then
            MainStartup.SecurityMenuItem.Visible = True
        Else
            MainStartup.SecurityMenuItem.Visible = False
            Try

                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("Security").Remove()
                End If
            Catch
            End Try
        End If


        ' WebNode controls WebServerMenuItem and the WebServer node.
        If MainStartup.Menus.WebNode = True Then
            MainStartup.WebServerMenuItem.Visible = True
        Else
            MainStartup.WebServerMenuItem.Visible = False
            Try
                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("WebServer").Remove()
                End If
            Catch
            End Try
        End If

        ' QualityNode controls QualityControlMenuItem and the Quality node, the last pair this
        ' routine handles.
        If MainStartup.Menus.QualityNode = True Then
            MainStartup.QualityControlMenuItem.Visible = True
        Else
            MainStartup.QualityControlMenuItem.Visible = False
            Try
                If Security1.IsHandleCreated = True Then
                    Security1.NetworkTreeVw.Nodes("Quality").Remove()
                End If
            Catch
            End Try
        End If


    End Sub

End Class
