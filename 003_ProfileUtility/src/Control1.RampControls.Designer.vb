Partial Class Control1
    Inherits System.Windows.Forms.Form

    Friend WithEvents SingleSPCkBx2 As System.Windows.Forms.CheckBox
    Friend WithEvents SingleSPCkBx1 As System.Windows.Forms.CheckBox
    Friend WithEvents PowerSP1 As System.Windows.Forms.Label
    Friend WithEvents ClosedLoopSP1 As System.Windows.Forms.Label
    Friend WithEvents RampLbl1 As System.Windows.Forms.Label
    Friend WithEvents RampActionCmboBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents RampScaleCmboBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents RampScaleLbl1 As System.Windows.Forms.Label
    Friend WithEvents RampScaleCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents RampScaleLbl2 As System.Windows.Forms.Label
    Friend WithEvents RampActionCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents RampLbl2 As System.Windows.Forms.Label
    Friend WithEvents RampScaleCmboBx3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RampActionCmboBx3 As System.Windows.Forms.ComboBox
    Friend WithEvents RampLbl3 As System.Windows.Forms.Label
    Friend WithEvents RampScaleCmboBx4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents RampActionCmboBx4 As System.Windows.Forms.ComboBox
    Friend WithEvents RampLbl4 As System.Windows.Forms.Label
    Friend WithEvents RampRateBtn1 As System.Windows.Forms.Button
    Friend WithEvents RampRateLbl1 As System.Windows.Forms.Label
    Friend WithEvents RampRateBtn2 As System.Windows.Forms.Button
    Friend WithEvents RampRateLbl2 As System.Windows.Forms.Label
    Friend WithEvents RampRateBtn3 As System.Windows.Forms.Button
    Friend WithEvents RampRateLbl3 As System.Windows.Forms.Label
    Friend WithEvents RampRateBtn4 As System.Windows.Forms.Button
    Friend WithEvents RampRateLbl4 As System.Windows.Forms.Label
End Class
