''' <summary>
''' Narrows the main window and the data log setup window to a reduced feature set by hiding
''' controls and retitling a few. On Main1 it hides the limit labels and values, alarm labels and
''' statuses 3 through 8, the limit group box, the total time labels, and several menu items, and
''' relabels the alarms menu item "Alarms 1 and 2". On DataLogSetup it hides both current setpoint
''' checkboxes and relabels both zone setpoint checkboxes "Setpoint". Both forms must already exist.
''' If any assignment throws, the empty Catch skips every later one without reporting it.
''' </summary>
Public Class InitF4
    Public Shared Sub Displays(ByVal ControlMain As Main1, ByVal DataLogSetup As DataLogSetup)
        Try
            ControlMain.Limit1Lbl.Visible = False
            ControlMain.LimitValue1.Visible = False
            ControlMain.Limit2Lbl.Visible = False
            ControlMain.LimitValue2.Visible = False
            ControlMain.AlarmLbl3.Visible = False
            ControlMain.AlarmStatus3.Visible = False
            ControlMain.AlarmLbl4.Visible = False
            ControlMain.AlarmStatus4.Visible = False
            ControlMain.AlarmLbl5.Visible = False
            ControlMain.AlarmStatus5.Visible = False
            ControlMain.AlarmLbl6.Visible = False
            ControlMain.AlarmStatus6.Visible = False
            ControlMain.AlarmLbl7.Visible = False
            ControlMain.AlarmStatus7.Visible = False
            ControlMain.AlarmLbl8.Visible = False
            ControlMain.AlarmStatus8.Visible = False
            ControlMain.LimitGrpBx.Visible = False
            ControlMain.TotalTimeLbl.Visible = False
            ControlMain.TotalTimeRaimLbl.Visible = False
            ControlMain.Alarms14MenuItem.Text = "Alarms 1 and 2"
            ControlMain.Alarms58MenuItem.Visible = False
            ControlMain.LimitMenuItem.Visible = False
            ControlMain.OpenLoopDetectAlarmsMenuItem.Visible = False
            ControlMain.TuningMenuItem.Visible = False
            ControlMain.PIDSetsMenuItem.Visible = False
            DataLogSetup.CurSPCkBx1.Visible = False
            DataLogSetup.ZoneSPCkBx1.Text = "Setpoint"
            DataLogSetup.CurSPCkBx2.Visible = False
            DataLogSetup.ZoneSPCkBx2.Text = "Setpoint"

        Catch
        End Try
    End Sub

End Class
