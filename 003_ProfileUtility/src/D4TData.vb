''' <summary>
''' Shows or hides a block of up to 24 channel checkboxes on a data-log setup form, based on
''' settings held in shared members of Menus. Load reads a device selector, per-channel enable flags
''' and per-channel display names from Menus, and writes them onto the form's group box and
''' checkboxes. Channel N always pairs flag D4TEnableN and name MonitorNameN with checkbox RMSCkBxN,
''' for N from 1 to 24. Menus must already hold current values when Load is called, because it reads
''' them once and keeps no state of its own. Calling it again fully reapplies the current settings
''' whenever the device selector is nonzero.
''' </summary>
Public Class D4TData
    ''' <summary>
    ''' The form is passed ByRef, but Load only changes properties of the form it receives and never
    ''' replaces the caller's reference. Both branches touch DataLogSetup1, so passing Nothing
    ''' raises an exception before any control changes.
    ''' </summary>
    Public Shared Sub Load(ByRef DataLogSetup1 As DataLogSetup)
        ' Only a MonitorDevice of 0 hides the group. Any other value, such as 1 or -1, shows the
        ' group and configures every channel.
        If Menus.MonitorDevice <> 0 Then
            DataLogSetup1.D4TGrpBx1.Visible = True
            ' Each flag sets its checkbox to visible or hidden, never leaving it as it was. This
            ' way a channel that was enabled on an earlier call and is now disabled is hidden
            ' again. For example, if D4TEnable1 changes from True to False, RMSCkBx1 goes from
            ' visible to hidden.
            If Menus.D4TEnable1 = True Then
                DataLogSetup1.RMSCkBx1.Visible = True
            Else
                DataLogSetup1.RMSCkBx1.Visible = False
            End If
            If Menus.D4TEnable2 = True Then
                DataLogSetup1.RMSCkBx2.Visible = True
            Else
                DataLogSetup1.RMSCkBx2.Visible = False
            End If
            If Menus.D4TEnable3 = True Then
                DataLogSetup1.RMSCkBx3.Visible = True
            Else
                DataLogSetup1.RMSCkBx3.Visible = False
            End If
            If Menus.D4TEnable4 = True Then
                DataLogSetup1.RMSCkBx4.Visible = True
            Else
                DataLogSetup1.RMSCkBx4.Visible = False
            End If
            If Menus.D4TEnable5 = True Then
                DataLogSetup1.RMSCkBx5.Visible = True
            Else
                DataLogSetup1.RMSCkBx5.Visible = False
            End If
            If Menus.D4TEnable6 = True Then
                DataLogSetup1.RMSCkBx6.Visible = True
            Else
                DataLogSetup1.RMSCkBx6.Visible = False
            End If
            If Menus.D4TEnable7 = True Then
                DataLogSetup1.RMSCkBx7.Visible = True
            Else
                DataLogSetup1.RMSCkBx7.Visible = False
            End If
            If Menus.D4TEnable8 = True Then
                DataLogSetup1.RMSCkBx8.Visible = True
            Else
                DataLogSetup1.RMSCkBx8.Visible = False
            End If
            ' The same block repeats through channel 24. Adding a channel needs a new flag, name
            ' and checkbox, plus a block here and a text line below.
            If Menus.D4TEnable9 = True Then
                DataLogSetup1.RMSCkBx9.Visible = True
            Else
                DataLogSetup1.RMSCkBx9.Visible = False
            End If
            If Menus.D4TEnable10 = True Then
                DataLogSetup1.RMSCkBx10.Visible = True
            Else
                DataLogSetup1.RMSCkBx10.Visible = False
            End If
            If Menus.D4TEnable11 = True Then
                DataLogSetup1.RMSCkBx11.Visible = True
            Else
                DataLogSetup1.RMSCkBx11.Visible = False
            End If
            If Menus.D4TEnable12 = True Then
                DataLogSetup1.RMSCkBx12.Visible = True
            Else
                DataLogSetup1.RMSCkBx12.Visible = False
            End If
            If Menus.D4TEnable13 = True Then
                DataLogSetup1.RMSCkBx13.Visible = True
            Else
                DataLogSetup1.RMSCkBx13.Visible = False
            End If
            If Menus.D4TEnable14 = True Then
                DataLogSetup1.RMSCkBx14.Visible = True
            Else
                DataLogSetup1.RMSCkBx14.Visible = False
            End If
            If Menus.D4TEnable15 = True Then
                DataLogSetup1.RMSCkBx15.Visible = True
            Else
                DataLogSetup1.RMSCkBx15.Visible = False
            End If
            If Menus.D4TEnable16 = True Then
                DataLogSetup1.RMSCkBx16.Visible = True
            Else
                DataLogSetup1.RMSCkBx16.Visible = False
            End If
            If Menus.D4TEnable17 = True Then
                DataLogSetup1.RMSCkBx17.Visible = True
            Else
                DataLogSetup1.RMSCkBx17.Visible = False
            End If
            If Menus.D4TEnable18 = True Then
                DataLogSetup1.RMSCkBx18.Visible = True
            Else
                DataLogSetup1.RMSCkBx18.Visible = False
            End If
            If Menus.D4TEnable19 = True Then
                DataLogSetup1.RMSCkBx19.Visible = True
            Else
                DataLogSetup1.RMSCkBx19.Visible = False
            End If
            If Menus.D4TEnable20 = True Then
                DataLogSetup1.RMSCkBx20.Visible = True
            Else
                DataLogSetup1.RMSCkBx20.Visible = False
            End If
            If Menus.D4TEnable21 = True Then
                DataLogSetup1.RMSCkBx21.Visible = True
            Else
                DataLogSetup1.RMSCkBx21.Visible = False
            End If
            If Menus.D4TEnable22 = True Then
                DataLogSetup1.RMSCkBx22.Visible = True
            Else
                DataLogSetup1.RMSCkBx22.Visible = False
            End If
            If Menus.D4TEnable23 = True Then
                DataLogSetup1.RMSCkBx23.Visible = True
            Else
                DataLogSetup1.RMSCkBx23.Visible = False
            End If
            ' This is the last channel whose visibility is set. Flags are checked one at a time,
            ' so any mix of enabled channels is allowed, including none.
            If Menus.D4TEnable24 = True Then
                DataLogSetup1.RMSCkBx24.Visible = True
            Else
                DataLogSetup1.RMSCkBx24.Visible = False
            End If
            ' Labels are set for all 24 checkboxes whether or not they are visible. A hidden box
            ' therefore still carries its current name and shows it at once if its flag is turned
            ' on in a later Load.
            DataLogSetup1.RMSCkBx1.Text = Menus.MonitorName1
            DataLogSetup1.RMSCkBx2.Text = Menus.MonitorName2
            DataLogSetup1.RMSCkBx3.Text = Menus.MonitorName3
            DataLogSetup1.RMSCkBx4.Text = Menus.MonitorName4
            DataLogSetup1.RMSCkBx5.Text = Menus.MonitorName5
            DataLogSetup1.RMSCkBx6.Text = Menus.MonitorName6
            DataLogSetup1.RMSCkBx7.Text = Menus.MonitorName7
            DataLogSetup1.RMSCkBx8.Text = Menus.MonitorName8
            DataLogSetup1.RMSCkBx9.Text = Menus.MonitorName9
            DataLogSetup1.RMSCkBx10.Text = Menus.MonitorName10
            DataLogSetup1.RMSCkBx11.Text = Menus.MonitorName11
            DataLogSetup1.RMSCkBx12.Text = Menus.MonitorName12
            DataLogSetup1.RMSCkBx13.Text = Menus.MonitorName13
            DataLogSetup1.RMSCkBx14.Text = Menus.MonitorName14
            DataLogSetup1.RMSCkBx15.Text = Menus.MonitorName15
            DataLogSetup1.RMSCkBx16.Text = Menus.MonitorName16
            DataLogSetup1.RMSCkBx17.Text = Menus.MonitorName17
            DataLogSetup1.RMSCkBx18.Text = Menus.MonitorName18
            DataLogSetup1.RMSCkBx19.Text = Menus.MonitorName19
            DataLogSetup1.RMSCkBx20.Text = Menus.MonitorName20
            DataLogSetup1.RMSCkBx21.Text = Menus.MonitorName21
            DataLogSetup1.RMSCkBx22.Text = Menus.MonitorName22
            DataLogSetup1.RMSCkBx23.Text = Menus.MonitorName23
            ' The visibility and label steps are independent of each other, so their order here
            ' does not change the result.
            DataLogSetup1.RMSCkBx24.Text = Menus.MonitorName24


        Else
            ' When MonitorDevice is 0, only the group box is hidden. The checkboxes keep whatever
            ' visibility and text an earlier call gave them until a later call with a nonzero
            ' MonitorDevice overwrites them.
            DataLogSetup1.D4TGrpBx1.Visible = False
        End If
    End Sub
End Class
