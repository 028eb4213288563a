Partial Class SoftAlarms
    Inherits System.Windows.Forms.Form

    Friend WithEvents AlmResetBtn7 As Button
    Friend WithEvents AlmSilBtn7 As Button
    Friend WithEvents LowAlarmCkBx7 As CheckBox
    Friend WithEvents AudibleCkBx7 As CheckBox
    Friend WithEvents HighAlmValue7 As TextBox
    Friend WithEvents LowAlmValue7 As TextBox
    Friend WithEvents HighAlarmCkBx7 As CheckBox
    Friend WithEvents Label14 As Label
    Friend WithEvents AlarmGrpBx8 As GroupBox
    Friend WithEvents Label15 As Label
    Friend WithEvents AlmResetBtn8 As Button
    Friend WithEvents AlmSilBtn8 As Button
    Friend WithEvents LowAlarmCkBx8 As CheckBox
    Friend WithEvents AudibleCkBx8 As CheckBox
    Friend WithEvents HighAlmValue8 As TextBox
    Friend WithEvents LowAlmValue8 As TextBox
    Friend WithEvents HighAlarmCkBx8 As CheckBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents LowAlmLbl1 As Label
    Friend WithEvents HighAlmLbl1 As Label
    Friend WithEvents LowAlmLbl2 As Label
    Friend WithEvents HighAlmLbl2 As Label
    Friend WithEvents LowAlmLbl3 As Label
    Friend WithEvents HighAlmLbl3 As Label
    Friend WithEvents LowAlmLbl4 As Label
    Friend WithEvents HighAlmLbl4 As Label
    Friend WithEvents LowAlmLbl5 As Label
    Friend WithEvents HighAlmLbl5 As Label
    Friend WithEvents LowAlmLbl6 As Label
    Friend WithEvents HighAlmLbl6 As Label
    Friend WithEvents LowAlmLbl7 As Label
    Friend WithEvents HighAlmLbl7 As Label
    Friend WithEvents LowAlmLbl8 As Label
    Friend WithEvents HighAlmLbl8 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
End Class
