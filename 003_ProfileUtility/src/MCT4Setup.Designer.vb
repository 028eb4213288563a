Partial Class MCT4Setup
    Inherits System.Windows.Forms.Form

    Friend WithEvents EditLbl As System.Windows.Forms.Label

    Friend WithEvents NameTxtBx As System.Windows.Forms.TextBox

    Friend WithEvents F4TNamelbl As System.Windows.Forms.Label

    Friend WithEvents ExitButton As System.Windows.Forms.Button

    Friend WithEvents IPAddrLbl As System.Windows.Forms.Label

    Friend WithEvents AlarmTab As System.Windows.Forms.TabControl

    Friend WithEvents Comms As System.Windows.Forms.TabPage

    Friend WithEvents ComLbl As System.Windows.Forms.Label

    Friend WithEvents SerialBtn As System.Windows.Forms.Button

    Friend WithEvents IPNoteLblF As System.Windows.Forms.Label

    Friend WithEvents InfoLbl1 As System.Windows.Forms.Label

    Friend WithEvents IPLabelGrpBx As System.Windows.Forms.GroupBox

    Friend WithEvents IPLbl6F As System.Windows.Forms.Label

    Friend WithEvents IPLbl5F As System.Windows.Forms.Label

    Friend WithEvents IPLbl4F As System.Windows.Forms.Label

    Friend WithEvents IPLbl3F As System.Windows.Forms.Label

    Friend WithEvents IPLbl2F As System.Windows.Forms.Label

    Friend WithEvents IPLbl1F As System.Windows.Forms.Label

    Friend WithEvents F4TInfoLbl As System.Windows.Forms.Label

    Friend WithEvents ConnectLbl As System.Windows.Forms.Label

    Friend WithEvents OrLbl As System.Windows.Forms.Label

    Friend WithEvents ThumbsUpPxBx As System.Windows.Forms.PictureBox

    Friend WithEvents IpInfoLbl As System.Windows.Forms.Label

    Friend WithEvents ModbusRTUCkBx As System.Windows.Forms.CheckBox

    Friend WithEvents CommsTitle As System.Windows.Forms.Label

    Friend WithEvents BaudRateCmboBx As System.Windows.Forms.ComboBox

    Friend WithEvents SerialTitleLbl As System.Windows.Forms.Label

    Friend WithEvents PCComLbl As System.Windows.Forms.Label

    Friend WithEvents PortCmboBx As System.Windows.Forms.ComboBox

    Friend WithEvents BaudRateLbl As System.Windows.Forms.Label

    Friend WithEvents NetworkAddrBtn As System.Windows.Forms.Button

    Friend WithEvents NetworkAddr As System.Windows.Forms.Label

    Friend WithEvents InfoLbl As System.Windows.Forms.Label

    Friend WithEvents IPaddressBtn As System.Windows.Forms.Button

    Friend WithEvents IPLabel0 As System.Windows.Forms.Label

    Friend WithEvents IPLabel As System.Windows.Forms.Label

    Friend WithEvents ConfigPage As System.Windows.Forms.TabPage

    Friend WithEvents AnalogSclLbl As System.Windows.Forms.Label

    Friend WithEvents InputScaleCmBx As System.Windows.Forms.ComboBox

    Friend WithEvents Label6 As System.Windows.Forms.Label

    Friend WithEvents LoopLbl1 As System.Windows.Forms.Label

    Friend WithEvents LoopLbl2 As System.Windows.Forms.Label

    Friend WithEvents LoopLbl3 As System.Windows.Forms.Label

    Friend WithEvents CLPNamesLbl As System.Windows.Forms.Label

    Friend WithEvents CntrlTxBx3 As System.Windows.Forms.TextBox

    Friend WithEvents CntrlTxBx2 As System.Windows.Forms.TextBox

    Friend WithEvents CntrlTxBx1 As System.Windows.Forms.TextBox

    Friend WithEvents EventsPage As System.Windows.Forms.TabPage

    Friend WithEvents Label5 As System.Windows.Forms.Label

    Friend WithEvents ReadOnly6 As System.Windows.Forms.CheckBox

    Friend WithEvents ReadOnly5 As System.Windows.Forms.CheckBox

    Friend WithEvents ReadOnly4 As System.Windows.Forms.CheckBox

    Friend WithEvents ReadOnly3 As System.Windows.Forms.CheckBox

    Friend WithEvents ReadOnly2 As System.Windows.Forms.CheckBox

    Friend WithEvents ReadOnly1 As System.Windows.Forms.CheckBox

    Friend WithEvents EventText6 As System.Windows.Forms.TextBox

    Friend WithEvents EventText5 As System.Windows.Forms.TextBox

    Friend WithEvents EventText4 As System.Windows.Forms.TextBox

    Friend WithEvents EventText3 As System.Windows.Forms.TextBox

    Friend WithEvents EventText2 As System.Windows.Forms.TextBox

    Friend WithEvents EventText1 As System.Windows.Forms.TextBox

    Friend WithEvents OutButton6 As System.Windows.Forms.Button

    Friend WithEvents OutButton5 As System.Windows.Forms.Button

    Friend WithEvents OutButton4 As System.Windows.Forms.Button

    Friend WithEvents OutButton3 As System.Windows.Forms.Button

End Class
