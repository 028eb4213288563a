' Turns off the plotting selections stored in a SetupInfo. These are the 24 trend pen flags, the
' four current-setpoint flags, and the low and high band flags in both their forms. Values only
' writes False to fields, and it reads and returns nothing.
Imports Profile.SurpassCM_Globals

Public Class ResetPen
    Public Shared Sub Values(ByVal SetupInfoTemp As SetupInfo)
        ' clear Plotting flags
        'Trend Pens

        SetupInfoTemp.PenCkBx1 = False
        ' Pens are cleared one field at a time. A pen field added to SetupInfo would need its own
        ' line here to be reset.
        SetupInfoTemp.PenCkBx2 = False
        SetupInfoTemp.PenCkBx3 = False
        SetupInfoTemp.PenCkBx4 = False
        SetupInfoTemp.PenCkBx5 = False
        SetupInfoTemp.PenCkBx6 = False
        SetupInfoTemp.PenCkBx7 = False
        SetupInfoTemp.PenCkBx8 = False
        SetupInfoTemp.PenCkBx9 = False
        SetupInfoTemp.PenCkBx10 = False
        SetupInfoTemp.PenCkBx11 = False
        SetupInfoTemp.PenCkBx12 = False
        SetupInfoTemp.PenCkBx13 = False
        SetupInfoTemp.PenCkBx14 = False
        SetupInfoTemp.PenCkBx15 = False
        SetupInfoTemp.PenCkBx16 = False
        SetupInfoTemp.PenCkBx17 = False
        SetupInfoTemp.PenCkBx18 = False
        SetupInfoTemp.PenCkBx19 = False
        SetupInfoTemp.PenCkBx20 = False
        SetupInfoTemp.PenCkBx21 = False
        SetupInfoTemp.PenCkBx22 = False
        SetupInfoTemp.PenCkBx23 = False
        SetupInfoTemp.PenCkBx24 = False

        'Plots current SP
        SetupInfoTemp.PIDCurSPCkBx1 = False
        SetupInfoTemp.PIDCurSPCkBx2 = False
        SetupInfoTemp.PIDCurSPCkBx3 = False
        SetupInfoTemp.PIDCurSPCkBx4 = False

        ' Low and high band flags each have an unsuffixed form and a 2 form, and all four are
        ' cleared.
        SetupInfoTemp.BandLowCkBx = False
        SetupInfoTemp.BandLowCkBx2 = False
        SetupInfoTemp.BandHighCkBx = False
        SetupInfoTemp.BandHighCkBx2 = False


    End Sub


End Class
