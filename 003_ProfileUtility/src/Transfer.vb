''' <summary>
''' Loads fixed numeric addresses into ControlMain's address members in a single call to Address.
''' Nothing is read from a device or file, so moving an address means editing a literal here.
''' </summary>
Public Class Transfer

    Public Shared Sub Address(ControlMain As Main1)
        ControlMain.ZoneTempAddr1 = 100
        ControlMain.ZoneTempAddr2 = 104
        ControlMain.ZoneTempAddr3 = 108

        ControlMain.SetPoint1Addr = 300
        ControlMain.SetPoint2Addr = 319

        ControlMain.HeatPower1Addr = 103
        ControlMain.CoolPower1Addr = 107
        ControlMain.HeatPower2Addr = 111
        ControlMain.CoolPower2Addr = 115

        ControlMain.Mode1Addr = 2730

        ControlMain.ProfileStatusAddr = 200

        ControlMain.StepTypeAddr = 4102
        ControlMain.StepNumberAddr = 4101
        ControlMain.StepTimeHrAddr = 4119
        ControlMain.StepTimeMinAddr = 4120
        ControlMain.StepTimeSecAddr = 4119
        ControlMain.TotalTimeHrAddr = 0
        ControlMain.TotalTimeMinAddr = 0

        ControlMain.AlarmStatus1Addr = 102 'bits
        ControlMain.AlarmStatus2Addr = 106

        ' These zone temperature and setpoint assignments repeat the earlier ones with identical
        ' values, so the later writes leave those members unchanged.
        ControlMain.ZoneTempAddr1 = 100
        ControlMain.ZoneTempAddr2 = 104
        ControlMain.ZoneTempAddr3 = 108

        ControlMain.TargetSetpointAddr = 4122

        ControlMain.SetPoint1Addr = 300
        ControlMain.SetPoint2Addr = 319

        ControlMain.AlarmHigh1 = 303
        ControlMain.AlarmHigh2 = 322
        ControlMain.AlarmLow1 = 302
        ControlMain.AlarmLow2 = 321
    End Sub
End Class
