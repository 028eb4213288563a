Partial Class SystemSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents InOnColorBtn6 As Button
    Friend WithEvents InOnColorBtn5 As Button
    Friend WithEvents InOnColorBtn4 As Button
    Friend WithEvents InOnColorBtn3 As Button
    Friend WithEvents InOnColorBtn2 As Button
    Friend WithEvents InOnColorBtn1 As Button
    Friend WithEvents InOnColorBtn0 As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents EventOutGrpBx As GroupBox
    Friend WithEvents EventOutFileTxBx As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Event914CkBx As CheckBox
    Friend WithEvents VarNumCmBx As ComboBox
    Friend WithEvents VariableLbl As Label
    Friend WithEvents SettingsCkBx As CheckBox
    Friend WithEvents MacAddrTxBx4 As TextBox
    Friend WithEvents MacLbl4 As Label
    Friend WithEvents VibeCkBx4 As CheckBox
    Friend WithEvents MacAddrTxBx3 As TextBox
    Friend WithEvents MacLbl3 As Label
    Friend WithEvents VibeCkBx3 As CheckBox
    Friend WithEvents MacAddrTxBx2 As TextBox
    Friend WithEvents MacLbl2 As Label
    Friend WithEvents VibeCkBx2 As CheckBox
End Class
