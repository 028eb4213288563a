''' <summary>
''' Switches the profile and setpoint controls on Main1 on or off together, so the user cannot
''' start, pause or edit a profile while it is unavailable. Disable and Enable touch the same
''' sixteen controls, so a call to one fully undoes the other.
''' </summary>
Public Class ProfileControl

    ''' <summary>
    ''' Sets Enabled to False on the setpoint and event buttons, the start and pause buttons, the
    ''' trend group box and the profile combo box.
    ''' </summary>
    Public Shared Sub Disable(ControlMain As Main1)

        ControlMain.SPBtn1.Enabled = False
        ControlMain.SPBtn2.Enabled = False
        ControlMain.SPBtn3.Enabled = False
        ControlMain.SPBtn4.Enabled = False
        ControlMain.ButtonPauseProfile.Enabled = False
        ControlMain.ButtonStartProfile.Enabled = False
        ControlMain.TrendControlGrpBx.Enabled = False
        ControlMain.ProfileCmBx.Enabled = False

        ControlMain.EventBtn1.Enabled = False
        ControlMain.EventBtn2.Enabled = False
        ControlMain.EventBtn3.Enabled = False
        ControlMain.EventBtn4.Enabled = False
        ControlMain.EventBtn5.Enabled = False
        ControlMain.EventBtn6.Enabled = False
        ControlMain.EventBtn7.Enabled = False
        ControlMain.EventBtn8.Enabled = False

    End Sub


    ''' <summary>
    ''' Mirrors Disable control for control; a control added to one method must be added to the
    ''' other, or it will stay stuck in one state.
    ''' </summary>
    Public Shared Sub Enable(ControlMain As Main1)

        ControlMain.SPBtn1.Enabled = True
        ControlMain.SPBtn2.Enabled = True
        ControlMain.SPBtn3.Enabled = True
        ControlMain.SPBtn4.Enabled = True
        ControlMain.ButtonPauseProfile.Enabled = True
        ControlMain.ButtonStartProfile.Enabled = True
        ControlMain.TrendControlGrpBx.Enabled = True
        ControlMain.ProfileCmBx.Enabled = True

        ControlMain.EventBtn1.Enabled = True
        ControlMain.EventBtn2.Enabled = True
        ControlMain.EventBtn3.Enabled = True
        ControlMain.EventBtn4.Enabled = True
        ControlMain.EventBtn5.Enabled = True
        ControlMain.EventBtn6.Enabled = True
        ControlMain.EventBtn7.Enabled = True
        ControlMain.EventBtn8.Enabled = True

    End Sub
End Class
