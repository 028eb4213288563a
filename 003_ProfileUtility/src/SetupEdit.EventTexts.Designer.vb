Partial Class SetupEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents AnalogScaleCmBx As ComboBox
    Friend WithEvents EventText4 As TextBox
    Friend WithEvents EventText3 As TextBox
    Friend WithEvents EventText2 As TextBox
    Friend WithEvents EventText8 As TextBox
    Friend WithEvents EventText7 As TextBox
    Friend WithEvents EventText6 As TextBox
    Friend WithEvents EventText5 As TextBox
    Friend WithEvents Label13 As Label
End Class
