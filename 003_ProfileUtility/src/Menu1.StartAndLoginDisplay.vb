' Sets which menus and buttons on the main window are visible and enabled, at program start and
' after a login. StartDisplay acts only when the setup names a controller. Depending on the
' hide-menus option, it either shows the main feature items greyed out or hides them. It then
' disables the profile, trend and event controls and hides the two alarm-group items. AllDisplay
' later enables a subset of those items but never changes visibility, so it only has a visible
' effect on items StartDisplay left shown. Both work on the Main1 instance passed in and on items
' held by MainStartup, so calling StartDisplay after AllDisplay disables those items again.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Devices
Partial Public Class Menu1

#Region "Start Up and Password Check and Display Commands.."

    ''' <summary>
    ''' Puts the display into its pre-login state for the given setup. When F4tName is empty nothing
    ''' is changed at all. Any exception is swallowed by the outer handler, which keeps the settings
    ''' applied before the failure and skips the rest.
    ''' </summary>
    Public Shared Sub StartDisplay(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)

        Try

            'Menu's and buttons  Default is everything is active Start of Program and Login no Filed Entered 
            If SetupInfoTemp.F4tName <> "" Then      'Controller is set up, so prepare the menus
                'Main Menu Items
                If MainStartup.Menus.HideMenuCkBx = False Then
                    ' With menus not hidden, each feature item is made visible here and then
                    ' disabled further down. The user therefore sees the full menu greyed out
                    ' until a later call enables parts of it.
                    ControlMain.AlarmsMenuItem.Visible = True
                    ControlMain.SoakTimerMenuItem.Visible = True
                    ControlMain.ProfilesMenuItem.Visible = True
                    ControlMain.ControlMenuItem.Visible = True
                    ControlMain.SPBtn1.Visible = True      'Access for Set Point Buttons.
                    ControlMain.SPBtn2.Visible = True
                    ControlMain.SPBtn3.Visible = True
                    ControlMain.SPBtn4.Visible = True
                    ControlMain.TuningMenuItem.Visible = True
                    ControlMain.RemoteControlMenuItem.Visible = True
                    ControlMain.GraphSetupMenuItem.Visible = True
                    ControlMain.SetupDataLoggingMenuItem.Visible = True
                    ControlMain.DatabaseMenuItem.Visible = True
                    ControlMain.DataLogMenuItem.Visible = True
                    ControlMain.ViewDataLogMenuItem.Visible = True
                    ControlMain.PIDSetsMenuItem.Visible = True
                    ControlMain.QAReportsMenuItem.Visible = True
                    ControlMain.FastGraphMenuItem.Visible = True
                    ControlMain.UserInputMenuItem.Visible = True
                    ControlMain.ArchiveMenuItem.Visible = True
                    ControlMain.LimitMenuItem.Visible = True
                    ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = True
                    ControlMain.SoftwareAlarmsMenuItem.Visible = True
                    ControlMain.BatchInputMenuItem.Visible = True
                    ControlMain.BatchMapMenuItem.Visible = True
                    ControlMain.BatchSetupMenuItem.Visible = True
                    ControlMain.AnalogInputsMenuItem.Visible = True
                    ControlMain.DiagMenuItem.Visible = True
                    MainStartup.SettingsMenuItem.Visible = True
                    MainStartup.HistTrendMenuItem.Visible = True
                    MainStartup.SettingsMenuItem.Visible = True
                    MainStartup.HistTrendMenuItem.Visible = True
                    ' The web server, remote PC, quality control, profile editor and security
                    ' items are made visible here but are not in the disable list below. They keep
                    ' whatever Enabled state they already had.
                    MainStartup.WebServerMenuItem.Visible = True
                    MainStartup.RemotePCMenuItem.Visible = True
                    MainStartup.QualityControlMenuItem.Visible = True
                    MainStartup.ProfileEditorMenuItem.Visible = True
                    MainStartup.SecurityMenuItem.Visible = True

                    ' Disabling happens only in this branch. In the hide branch the items keep
                    ' their previous Enabled state and are simply not visible.
                    ControlMain.AlarmsMenuItem.Enabled = False
                    ControlMain.SoakTimerMenuItem.Enabled = False
                    ControlMain.ProfilesMenuItem.Enabled = False
                    ControlMain.ControlMenuItem.Enabled = False
                    ControlMain.SPBtn1.Enabled = False      'Access for Set Point Buttons.
                    ControlMain.SPBtn2.Enabled = False
                    ControlMain.SPBtn3.Enabled = False
                    ControlMain.SPBtn4.Enabled = False
                    ControlMain.TuningMenuItem.Enabled = False
                    ControlMain.RemoteControlMenuItem.Enabled = False
                    ControlMain.GraphSetupMenuItem.Enabled = False
                    ControlMain.SetupDataLoggingMenuItem.Enabled = False
                    ControlMain.DatabaseMenuItem.Enabled = False
                    ControlMain.DataLogMenuItem.Enabled = False
                    ControlMain.ViewDataLogMenuItem.Enabled = False
                    ControlMain.PIDSetsMenuItem.Enabled = False
                    ControlMain.QAReportsMenuItem.Enabled = False
                    ControlMain.FastGraphMenuItem.Enabled = False
                    ControlMain.UserInputMenuItem.Enabled = False
                    ControlMain.ArchiveMenuItem.Enabled = False
                    ControlMain.LimitMenuItem.Enabled = False
                    ControlMain.OpenLoopDetectAlarmsMenuItem.Enabled = False
                    ControlMain.SoftwareAlarmsMenuItem.Enabled = False
                    ControlMain.BatchInputMenuItem.Enabled = False
                    ControlMain.BatchMapMenuItem.Enabled = False
                    ControlMain.BatchSetupMenuItem.Enabled = False
                    ControlMain.AnalogInputsMenuItem.Enabled = False
                    ControlMain.DiagMenuItem.Enabled = False
                    MainStartup.SettingsMenuItem.Enabled = False
                    MainStartup.HistTrendMenuItem.Enabled = False
                Else
                    ' With the hide option set, the same items are hidden instead, including the
                    ' five extra MainStartup items shown in the other branch. AllDisplay does not
                    ' restore visibility, so they stay hidden after it runs.
                    ControlMain.AlarmsMenuItem.Visible = False
                    ControlMain.SoakTimerMenuItem.Visible = False
                    ControlMain.ProfilesMenuItem.Visible = False
                    ControlMain.ControlMenuItem.Visible = False
                    ControlMain.SPBtn1.Visible = False      'Access for Set Point Buttons.
                    ControlMain.SPBtn2.Visible = False
                    ControlMain.SPBtn3.Visible = False
                    ControlMain.SPBtn4.Visible = False
                    ControlMain.TuningMenuItem.Visible = False
                    ControlMain.RemoteControlMenuItem.Visible = False
                    ControlMain.GraphSetupMenuItem.Visible = False
                    ControlMain.SetupDataLoggingMenuItem.Visible = False
                    ControlMain.DatabaseMenuItem.Visible = False
                    ControlMain.DataLogMenuItem.Visible = False
                    ControlMain.ViewDataLogMenuItem.Visible = False
                    ControlMain.PIDSetsMenuItem.Visible = False
                    ControlMain.QAReportsMenuItem.Visible = False
                    ControlMain.FastGraphMenuItem.Visible = False
                    ControlMain.UserInputMenuItem.Visible = False
                    ControlMain.ArchiveMenuItem.Visible = False
                    ControlMain.LimitMenuItem.Visible = False
                    ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
                    ControlMain.SoftwareAlarmsMenuItem.Visible = False
                    ControlMain.BatchInputMenuItem.Visible = False
                    ControlMain.BatchMapMenuItem.Visible = False
                    ControlMain.BatchSetupMenuItem.Visible = False
                    ControlMain.AnalogInputsMenuItem.Visible = False
                    ControlMain.DiagMenuItem.Visible = False
                    MainStartup.SettingsMenuItem.Visible = False
                    MainStartup.HistTrendMenuItem.Visible = False
                    MainStartup.WebServerMenuItem.Visible = False
                    MainStartup.RemotePCMenuItem.Visible = False
                    MainStartup.QualityControlMenuItem.Visible = False
                    MainStartup.ProfileEditorMenuItem.Visible = False
                    MainStartup.SecurityMenuItem.Visible = False
                End If

                'Make sure these are disabled at beginning
                ControlMain.ButtonPauseProfile.Enabled = False
                ' These profile, trend and event controls are disabled whether or not the menus
                ' are hidden, and their visibility is left unchanged.
                ControlMain.ButtonStartProfile.Enabled = False
                ControlMain.TrendControlGrpBx.Enabled = False
                ControlMain.ProfileCmBx.Enabled = False

                ControlMain.EventBtn1.Enabled = False       'Access for Event Control Buttons.
                ControlMain.EventBtn2.Enabled = False
                ControlMain.EventBtn3.Enabled = False
                ControlMain.EventBtn4.Enabled = False
                ControlMain.EventBtn5.Enabled = False
                ControlMain.EventBtn6.Enabled = False
                ControlMain.EventBtn7.Enabled = False
                ControlMain.EventBtn8.Enabled = False

                ' Each alarm-group block has its own empty handler. An exception while reading the
                ' options or setup fields for alarms 1-4 still lets the alarms 5-8 block run.
                Try
                    If MainStartup.Menus.OpAlarm14Btn = True Then
                        ' VB's Or does not short-circuit, so all four button fields are read and
                        ' each is compared against the literal "Used".
                        If SetupInfoTemp.AlarmButton1 = "Used" Or SetupInfoTemp.AlarmButton2 = "Used" Or SetupInfoTemp.AlarmButton3 = "Used" Or SetupInfoTemp.AlarmButton4 = "Used" Then
                            ' Taken case by case, the item ends hidden on every path. It is also
                            ' disabled unless the option is on and none of alarm buttons 1-4 is
                            ' marked "Used"; in that case only Visible is set and Enabled keeps
                            ' its old value.
                            ControlMain.Alarms14MenuItem.Enabled = False
                            ControlMain.Alarms14MenuItem.Visible = False
                        Else
                            ControlMain.Alarms14MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms14MenuItem.Enabled = False
                        ControlMain.Alarms14MenuItem.Visible = False
                    End If
                Catch
                End Try
                Try
                    If MainStartup.Menus.OpAlarm58Btn = True Then
                        ' Same rule as for alarms 1-4, applied to alarm buttons 5-8 and the
                        ' Alarms58 item.
                        If SetupInfoTemp.AlarmButton5 = "Used" Or SetupInfoTemp.AlarmButton6 = "Used" Or SetupInfoTemp.AlarmButton7 = "Used" Or SetupInfoTemp.AlarmButton8 = "Used" Then
                            ControlMain.Alarms58MenuItem.Enabled = False
                            ControlMain.Alarms58MenuItem.Visible = False
                        Else
                            ControlMain.Alarms58MenuItem.Visible = False
                        End If
                    Else
                        ControlMain.Alarms58MenuItem.Enabled = False
                        ControlMain.Alarms58MenuItem.Visible = False
                    End If
                Catch
                End Try

            End If      ' if F4t = "" then do nothing yet

        Catch ex As System.Exception
        End Try

    End Sub

    Public Shared Sub PWDisplay(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)

    End Sub

    ''' <summary>
    ''' Enables the main feature items once access is granted. It only sets Enabled, so items hidden
    ''' by StartDisplay stay hidden. Unlike StartDisplay it has no exception handler, so a failure
    ''' here reaches the caller.
    ''' </summary>
    Public Shared Sub AllDisplay(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1)
        ' Three MainStartup items: adding a controller, email and historical trend. The trend item
        ' is one that StartDisplay disabled.
        MainStartup.AddF4TMenuItem.Enabled = True
        MainStartup.EmailMenuItem.Enabled = True
        MainStartup.HistTrendMenuItem.Enabled = True

        ' Only part of what StartDisplay disabled is enabled again here. The set point buttons,
        ' remote control, database, data log items, PID sets, QA reports, fast graph, user input,
        ' archive, limit, both alarm-type items, batch map and setup, analog inputs, diagnostics
        ' and settings keep the disabled state StartDisplay gave them, unless other code changes
        ' them.
        ControlMain.AlarmsMenuItem.Enabled = True
        ControlMain.SoakTimerMenuItem.Enabled = True
        ControlMain.ProfilesMenuItem.Enabled = True
        ControlMain.ControlMenuItem.Enabled = True
        ControlMain.TuningMenuItem.Enabled = True

        ' Graph setup, data logging setup and batch input complete the enabled set. The profile
        ' start and pause buttons, trend group, profile list and event buttons are left as
        ' StartDisplay set them.
        ControlMain.GraphSetupMenuItem.Enabled = True
        ControlMain.SetupDataLoggingMenuItem.Enabled = True
        ControlMain.BatchInputMenuItem.Enabled = True
    End Sub

#End Region

End Class
