Partial Class Setup
    Inherits System.Windows.Forms.Form

    Friend WithEvents SaveFD As SaveFileDialog
    Friend WithEvents OpenFD As OpenFileDialog
    Friend WithEvents ExitButton As Button
    Friend WithEvents NameTxtBx As TextBox
    Friend WithEvents F4TNamelbl As Label
    Friend WithEvents EventsPage As TabPage
    Friend WithEvents EventText8 As TextBox
    Friend WithEvents EventText7 As TextBox
    Friend WithEvents EventText6 As TextBox
    Friend WithEvents EventText5 As TextBox
    Friend WithEvents EventText4 As TextBox
    Friend WithEvents EventText3 As TextBox
    Friend WithEvents EventText2 As TextBox
    Friend WithEvents EventText1 As TextBox
    Friend WithEvents OutButton8 As Button
    Friend WithEvents OutButton7 As Button
    Friend WithEvents OutButton6 As Button
    Friend WithEvents OutButton5 As Button
    Friend WithEvents OutButton4 As Button
    Friend WithEvents OutButton3 As Button
    Friend WithEvents OutButton2 As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents OutButton1 As Button
    Friend WithEvents AnalogInPage As TabPage
    Friend WithEvents SetupTab As TabControl
    Friend WithEvents ReadOnly8 As CheckBox
    Friend WithEvents ReadOnly7 As CheckBox
    Friend WithEvents ReadOnly6 As CheckBox
    Friend WithEvents ReadOnly5 As CheckBox
    Friend WithEvents ReadOnly4 As CheckBox
    Friend WithEvents ReadOnly3 As CheckBox
    Friend WithEvents ReadOnly2 As CheckBox
    Friend WithEvents ReadOnly1 As CheckBox
    Friend WithEvents F4TScanTimer As Timer
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents IPAddrLbl As Label
    Friend WithEvents EditLbl As Label
    Friend WithEvents VariablesPage As TabPage
    Friend WithEvents Comms As TabPage
    Friend WithEvents F4TInfoLbl As Label
    Friend WithEvents ScanProgressBar As ProgressBar
    Friend WithEvents Label1 As Label
    Friend WithEvents IPAddressLstBx As ListBox
    Friend WithEvents ConnectLbl As Label
    Friend WithEvents OrLbl As Label
    Friend WithEvents ThumbsUpPxBx As PictureBox
    Friend WithEvents ScanLbl1 As Label
    Friend WithEvents IpInfoLbl As Label
    Friend WithEvents ModbusRTUCkBx As CheckBox
    Friend WithEvents CommsTitle As Label
    Friend WithEvents BaudRateCmboBx As ComboBox
    Friend WithEvents SerialTitleLbl As Label
    Friend WithEvents PCComLbl As Label
    Friend WithEvents PortCmboBx As ComboBox
    Friend WithEvents BaudRateLbl As Label
    Friend WithEvents NetworkAddrBtn As Button
    Friend WithEvents NetworkAddr As Label
    Friend WithEvents InfoLbl As Label
    Friend WithEvents IPaddressBtn As Button
    Friend WithEvents IPLabel0 As Label
    Friend WithEvents IPLabel As Label
    Friend WithEvents IPLbl1 As Label
    Friend WithEvents IPlbl2 As Label
    Friend WithEvents IPLbl3 As Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.IPLbl4 = New Label() With {.Name = "IPLbl4", .Location = New Point(8, 281), .Size = New Size(100, 20), .TabIndex = 0, .Text = "IP 4"}
        Me.IPLbl5 = New Label() With {.Name = "IPLbl5", .Location = New Point(8, 305), .Size = New Size(100, 20), .TabIndex = 1, .Text = "IP 5"}
        Me.IPLbl6 = New Label() With {.Name = "IPLbl6", .Location = New Point(8, 329), .Size = New Size(100, 20), .TabIndex = 2, .Text = "IP 6"}
        Me.ConfigPage = New TabPage() With {.Name = "ConfigPage", .Location = New Point(4, 25), .Size = New Size(778, 593), .TabIndex = 3, .Text = "Configuration", .UseVisualStyleBackColor = True}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(220, 8), .Size = New Size(100, 20), .TabIndex = 4, .Text = "F4T Slot #"}
        Me.Label11 = New Label() With {.Name = "Label11", .Location = New Point(114, 8), .Size = New Size(100, 20), .TabIndex = 5, .Text = "Analog Input"}
        Me.Label17 = New Label() With {.Name = "Label17", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 6, .Text = "Units"}
        Me.Label26 = New Label() With {.Name = "Label26", .Location = New Point(558, 8), .Size = New Size(100, 20), .TabIndex = 7, .Text = "F4T Slot #"}
        Me.Label27 = New Label() With {.Name = "Label27", .Location = New Point(452, 8), .Size = New Size(100, 20), .TabIndex = 8, .Text = "Analog Input"}
        Me.Label28 = New Label() With {.Name = "Label28", .Location = New Point(346, 8), .Size = New Size(100, 20), .TabIndex = 9, .Text = "Units"}
        Me.Units64 = New TextBox() With {.Name = "Units64", .Location = New Point(346, 354), .Size = New Size(100, 22), .TabIndex = 10}
        Me.Units63 = New TextBox() With {.Name = "Units63", .Location = New Point(346, 328), .Size = New Size(100, 22), .TabIndex = 11}
        Me.Units62 = New TextBox() With {.Name = "Units62", .Location = New Point(346, 302), .Size = New Size(100, 22), .TabIndex = 12}
        Me.Units61 = New TextBox() With {.Name = "Units61", .Location = New Point(346, 276), .Size = New Size(100, 22), .TabIndex = 13}
        Me.Units54 = New TextBox() With {.Name = "Units54", .Location = New Point(346, 250), .Size = New Size(100, 22), .TabIndex = 14}
        Me.Units53 = New TextBox() With {.Name = "Units53", .Location = New Point(346, 224), .Size = New Size(100, 22), .TabIndex = 15}
        Me.Units52 = New TextBox() With {.Name = "Units52", .Location = New Point(346, 198), .Size = New Size(100, 22), .TabIndex = 16}
        Me.Units51 = New TextBox() With {.Name = "Units51", .Location = New Point(346, 172), .Size = New Size(100, 22), .TabIndex = 17}
        Me.Units44 = New TextBox() With {.Name = "Units44", .Location = New Point(346, 146), .Size = New Size(100, 22), .TabIndex = 18}
        Me.Units43 = New TextBox() With {.Name = "Units43", .Location = New Point(346, 120), .Size = New Size(100, 22), .TabIndex = 19}
        Me.Units42 = New TextBox() With {.Name = "Units42", .Location = New Point(346, 94), .Size = New Size(100, 22), .TabIndex = 20}
        Me.Units41 = New TextBox() With {.Name = "Units41", .Location = New Point(346, 68), .Size = New Size(100, 22), .TabIndex = 21}
        Me.Units34 = New TextBox() With {.Name = "Units34", .Location = New Point(8, 354), .Size = New Size(100, 22), .TabIndex = 22}
        Me.Units33 = New TextBox() With {.Name = "Units33", .Location = New Point(8, 328), .Size = New Size(100, 22), .TabIndex = 23}
        Me.Units32 = New TextBox() With {.Name = "Units32", .Location = New Point(8, 302), .Size = New Size(100, 22), .TabIndex = 24}
        Me.Units31 = New TextBox() With {.Name = "Units31", .Location = New Point(8, 276), .Size = New Size(100, 22), .TabIndex = 25}
        Me.Units24 = New TextBox() With {.Name = "Units24", .Location = New Point(8, 250), .Size = New Size(100, 22), .TabIndex = 26}
        Me.Units23 = New TextBox() With {.Name = "Units23", .Location = New Point(8, 224), .Size = New Size(100, 22), .TabIndex = 27}
        Me.Units22 = New TextBox() With {.Name = "Units22", .Location = New Point(8, 198), .Size = New Size(100, 22), .TabIndex = 28}
        Me.Units21 = New TextBox() With {.Name = "Units21", .Location = New Point(8, 172), .Size = New Size(100, 22), .TabIndex = 29}
        Me.Units14 = New TextBox() With {.Name = "Units14", .Location = New Point(8, 146), .Size = New Size(100, 22), .TabIndex = 30}
        Me.Units13 = New TextBox() With {.Name = "Units13", .Location = New Point(8, 120), .Size = New Size(100, 22), .TabIndex = 31}
        Me.Units12 = New TextBox() With {.Name = "Units12", .Location = New Point(8, 94), .Size = New Size(100, 22), .TabIndex = 32}
        Me.Units11 = New TextBox() With {.Name = "Units11", .Location = New Point(8, 68), .Size = New Size(100, 22), .TabIndex = 33}
        Me.SlotTxBx64 = New TextBox() With {.Name = "SlotTxBx64", .Location = New Point(452, 354), .Size = New Size(100, 22), .TabIndex = 34}
        Me.SlotTxBx63 = New TextBox() With {.Name = "SlotTxBx63", .Location = New Point(452, 328), .Size = New Size(100, 22), .TabIndex = 35}
        Me.SlotTxBx62 = New TextBox() With {.Name = "SlotTxBx62", .Location = New Point(452, 302), .Size = New Size(100, 22), .TabIndex = 36}
        Me.SlotTxBx61 = New TextBox() With {.Name = "SlotTxBx61", .Location = New Point(452, 276), .Size = New Size(100, 22), .TabIndex = 37}
        Me.SlotTxBx54 = New TextBox() With {.Name = "SlotTxBx54", .Location = New Point(452, 250), .Size = New Size(100, 22), .TabIndex = 38}
        Me.SlotTxBx53 = New TextBox() With {.Name = "SlotTxBx53", .Location = New Point(452, 224), .Size = New Size(100, 22), .TabIndex = 39}
        Me.SlotTxBx52 = New TextBox() With {.Name = "SlotTxBx52", .Location = New Point(452, 198), .Size = New Size(100, 22), .TabIndex = 40}
        Me.SlotTxBx51 = New TextBox() With {.Name = "SlotTxBx51", .Location = New Point(452, 172), .Size = New Size(100, 22), .TabIndex = 41}
        Me.SlotTxBx44 = New TextBox() With {.Name = "SlotTxBx44", .Location = New Point(452, 146), .Size = New Size(100, 22), .TabIndex = 42}
        Me.SlotTxBx43 = New TextBox() With {.Name = "SlotTxBx43", .Location = New Point(452, 120), .Size = New Size(100, 22), .TabIndex = 43}
        Me.SlotTxBx42 = New TextBox() With {.Name = "SlotTxBx42", .Location = New Point(452, 94), .Size = New Size(100, 22), .TabIndex = 44}
        Me.SlotTxBx41 = New TextBox() With {.Name = "SlotTxBx41", .Location = New Point(452, 68), .Size = New Size(100, 22), .TabIndex = 45}
        Me.SlotTxBx34 = New TextBox() With {.Name = "SlotTxBx34", .Location = New Point(114, 354), .Size = New Size(100, 22), .TabIndex = 46}
        Me.SlotTxBx33 = New TextBox() With {.Name = "SlotTxBx33", .Location = New Point(114, 328), .Size = New Size(100, 22), .TabIndex = 47}
        Me.SlotTxBx32 = New TextBox() With {.Name = "SlotTxBx32", .Location = New Point(114, 302), .Size = New Size(100, 22), .TabIndex = 48}
        Me.SlotTxBx31 = New TextBox() With {.Name = "SlotTxBx31", .Location = New Point(114, 276), .Size = New Size(100, 22), .TabIndex = 49}
        Me.SlotTxBx24 = New TextBox() With {.Name = "SlotTxBx24", .Location = New Point(114, 250), .Size = New Size(100, 22), .TabIndex = 50}
        Me.SlotTxBx23 = New TextBox() With {.Name = "SlotTxBx23", .Location = New Point(114, 224), .Size = New Size(100, 22), .TabIndex = 51}
        Me.SlotTxBx22 = New TextBox() With {.Name = "SlotTxBx22", .Location = New Point(114, 198), .Size = New Size(100, 22), .TabIndex = 52}
        Me.SlotTxBx21 = New TextBox() With {.Name = "SlotTxBx21", .Location = New Point(114, 172), .Size = New Size(100, 22), .TabIndex = 53}
        Me.SlotTxBx14 = New TextBox() With {.Name = "SlotTxBx14", .Location = New Point(114, 146), .Size = New Size(100, 22), .TabIndex = 54}
        Me.SlotTxBx13 = New TextBox() With {.Name = "SlotTxBx13", .Location = New Point(114, 120), .Size = New Size(100, 22), .TabIndex = 55}
        Me.SlotTxBx12 = New TextBox() With {.Name = "SlotTxBx12", .Location = New Point(114, 94), .Size = New Size(100, 22), .TabIndex = 56}
        Me.SlotTxBx11 = New TextBox() With {.Name = "SlotTxBx11", .Location = New Point(114, 68), .Size = New Size(100, 22), .TabIndex = 57}
        Me.SlotCkBx64 = New CheckBox() With {.Name = "SlotCkBx64", .Location = New Point(558, 354), .Size = New Size(110, 22), .TabIndex = 58, .Text = "Slot 64"}
        Me.SlotCkBx63 = New CheckBox() With {.Name = "SlotCkBx63", .Location = New Point(558, 328), .Size = New Size(110, 22), .TabIndex = 59, .Text = "Slot 63"}
        Me.SlotCkBx62 = New CheckBox() With {.Name = "SlotCkBx62", .Location = New Point(558, 302), .Size = New Size(110, 22), .TabIndex = 60, .Text = "Slot 62"}
        Me.SlotCkBx61 = New CheckBox() With {.Name = "SlotCkBx61", .Location = New Point(558, 276), .Size = New Size(110, 22), .TabIndex = 61, .Text = "Slot 61"}
        Me.SlotCkBx54 = New CheckBox() With {.Name = "SlotCkBx54", .Location = New Point(558, 250), .Size = New Size(110, 22), .TabIndex = 62, .Text = "Slot 54"}
        Me.SlotCkBx53 = New CheckBox() With {.Name = "SlotCkBx53", .Location = New Point(558, 224), .Size = New Size(110, 22), .TabIndex = 63, .Text = "Slot 53"}
        Me.SlotCkBx52 = New CheckBox() With {.Name = "SlotCkBx52", .Location = New Point(558, 198), .Size = New Size(110, 22), .TabIndex = 64, .Text = "Slot 52"}
        Me.SlotCkBx51 = New CheckBox() With {.Name = "SlotCkBx51", .Location = New Point(558, 172), .Size = New Size(110, 22), .TabIndex = 65, .Text = "Slot 51"}
        Me.SlotCkBx44 = New CheckBox() With {.Name = "SlotCkBx44", .Location = New Point(558, 146), .Size = New Size(110, 22), .TabIndex = 66, .Text = "Slot 44"}
        Me.SlotCkBx43 = New CheckBox() With {.Name = "SlotCkBx43", .Location = New Point(558, 120), .Size = New Size(110, 22), .TabIndex = 67, .Text = "Slot 43"}
        Me.SlotCkBx42 = New CheckBox() With {.Name = "SlotCkBx42", .Location = New Point(558, 94), .Size = New Size(110, 22), .TabIndex = 68, .Text = "Slot 42"}
        Me.SlotCkBx41 = New CheckBox() With {.Name = "SlotCkBx41", .Location = New Point(558, 68), .Size = New Size(110, 22), .TabIndex = 69, .Text = "Slot 41"}
        Me.SlotCkBx34 = New CheckBox() With {.Name = "SlotCkBx34", .Location = New Point(220, 354), .Size = New Size(110, 22), .TabIndex = 70, .Text = "Slot 34"}
        Me.SlotCkBx33 = New CheckBox() With {.Name = "SlotCkBx33", .Location = New Point(220, 328), .Size = New Size(110, 22), .TabIndex = 71, .Text = "Slot 33"}
        Me.SlotCkBx32 = New CheckBox() With {.Name = "SlotCkBx32", .Location = New Point(220, 302), .Size = New Size(110, 22), .TabIndex = 72, .Text = "Slot 32"}
        Me.SlotCkBx31 = New CheckBox() With {.Name = "SlotCkBx31", .Location = New Point(220, 276), .Size = New Size(110, 22), .TabIndex = 73, .Text = "Slot 31"}
        Me.SlotCkBx24 = New CheckBox() With {.Name = "SlotCkBx24", .Location = New Point(220, 250), .Size = New Size(110, 22), .TabIndex = 74, .Text = "Slot 24"}
        Me.SlotCkBx23 = New CheckBox() With {.Name = "SlotCkBx23", .Location = New Point(220, 224), .Size = New Size(110, 22), .TabIndex = 75, .Text = "Slot 23"}
        Me.SlotCkBx22 = New CheckBox() With {.Name = "SlotCkBx22", .Location = New Point(220, 198), .Size = New Size(110, 22), .TabIndex = 76, .Text = "Slot 22"}
        Me.SlotCkBx21 = New CheckBox() With {.Name = "SlotCkBx21", .Location = New Point(220, 172), .Size = New Size(110, 22), .TabIndex = 77, .Text = "Slot 21"}
        Me.SlotCkBx14 = New CheckBox() With {.Name = "SlotCkBx14", .Location = New Point(220, 146), .Size = New Size(110, 22), .TabIndex = 78, .Text = "Slot 14"}
        Me.SlotCkBx13 = New CheckBox() With {.Name = "SlotCkBx13", .Location = New Point(220, 120), .Size = New Size(110, 22), .TabIndex = 79, .Text = "Slot 13"}
        Me.SlotCkBx12 = New CheckBox() With {.Name = "SlotCkBx12", .Location = New Point(220, 94), .Size = New Size(110, 22), .TabIndex = 80, .Text = "Slot 12"}
        Me.Label29 = New Label() With {.Name = "Label29", .Location = New Point(346, 34), .AutoSize = True, .TabIndex = 81, .Text = " Enable or Disable Analog Inputs for Monitoring and Data Logging"}
        Me.SlotCkBx11 = New CheckBox() With {.Name = "SlotCkBx11", .Location = New Point(220, 68), .Size = New Size(110, 22), .TabIndex = 82, .Text = "Slot 11"}
        Me.Label30 = New Label() With {.Name = "Label30", .Location = New Point(8, 34), .Size = New Size(100, 20), .TabIndex = 83, .Text = ""}
        Me.ChamberLbl = New Label() With {.Name = "ChamberLbl", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 84, .Text = "Chamber"}
        Me.ChamberLstBx = New ListBox() With {.Name = "ChamberLstBx", .Location = New Point(114, 8), .Size = New Size(150, 95), .TabIndex = 85}
        Me.ChamberLstBx.Items.AddRange(New Object() {"Generic", "Vaporizer (Humidity)", "Temperature / Trace Oxygen", "Humidity", "Single Loop with Humidity", "Temperature / Humidity"})
        Me.PVGpBx = New GroupBox() With {.Name = "PVGpBx", .Location = New Point(8, 387), .Size = New Size(440, 192), .TabIndex = 86, .Text = "PV"}
        Me.Label25 = New Label() With {.Name = "Label25", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 87, .Text = ""}
        Me.Label24 = New Label() With {.Name = "Label24", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 88, .Text = ""}
        Me.Label23 = New Label() With {.Name = "Label23", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 89, .Text = ""}
        Me.Label22 = New Label() With {.Name = "Label22", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 90, .Text = ""}
        Me.Label21 = New Label() With {.Name = "Label21", .Location = New Point(8, 50), .Size = New Size(100, 20), .TabIndex = 91, .Text = ""}
        Me.Label20 = New Label() With {.Name = "Label20", .Location = New Point(114, 50), .Size = New Size(100, 20), .TabIndex = 92, .Text = ""}
        Me.PVInputLbl1 = New Label() With {.Name = "PVInputLbl1", .Location = New Point(8, 80), .Size = New Size(100, 20), .TabIndex = 93, .Text = "PVInput 1"}
        Me.Label19 = New Label() With {.Name = "Label19", .Location = New Point(220, 50), .Size = New Size(100, 20), .TabIndex = 94, .Text = ""}
        Me.PVInputLbl2 = New Label() With {.Name = "PVInputLbl2", .Location = New Point(8, 104), .Size = New Size(100, 20), .TabIndex = 95, .Text = "PVInput 2"}
        Me.Label18 = New Label() With {.Name = "Label18", .Location = New Point(326, 50), .Size = New Size(100, 20), .TabIndex = 96, .Text = ""}
        Me.PVInputLbl3 = New Label() With {.Name = "PVInputLbl3", .Location = New Point(8, 128), .Size = New Size(100, 20), .TabIndex = 97, .Text = "PVInput 3"}
        Me.PVUnitsLbl4 = New Label() With {.Name = "PVUnitsLbl4", .Location = New Point(114, 152), .Size = New Size(100, 20), .TabIndex = 98, .Text = "PVUnits 4"}
        Me.PVInputLbl4 = New Label() With {.Name = "PVInputLbl4", .Location = New Point(8, 152), .Size = New Size(100, 20), .TabIndex = 99, .Text = "PVInput 4"}
        Me.PVUnitsLbl3 = New Label() With {.Name = "PVUnitsLbl3", .Location = New Point(114, 128), .Size = New Size(100, 20), .TabIndex = 100, .Text = "PVUnits 3"}
        Me.PVSourceLbl1 = New Label() With {.Name = "PVSourceLbl1", .Location = New Point(220, 80), .Size = New Size(100, 20), .TabIndex = 101, .Text = "PVSource 1"}
        Me.PVUnitsLbl2 = New Label() With {.Name = "PVUnitsLbl2", .Location = New Point(114, 104), .Size = New Size(100, 20), .TabIndex = 102, .Text = "PVUnits 2"}
        Me.PVSourceLbl2 = New Label() With {.Name = "PVSourceLbl2", .Location = New Point(220, 104), .Size = New Size(100, 20), .TabIndex = 103, .Text = "PVSource 2"}
        Me.PVUnitsLbl1 = New Label() With {.Name = "PVUnitsLbl1", .Location = New Point(114, 80), .Size = New Size(100, 20), .TabIndex = 104, .Text = "PVUnits 1"}
        Me.PVSourceLbl3 = New Label() With {.Name = "PVSourceLbl3", .Location = New Point(220, 128), .Size = New Size(100, 20), .TabIndex = 105, .Text = "PVSource 3"}
        Me.PVSourceLbl4 = New Label() With {.Name = "PVSourceLbl4", .Location = New Point(220, 152), .Size = New Size(100, 20), .TabIndex = 106, .Text = "PVSource 4"}
        Me.SPLbl4 = New Label() With {.Name = "SPLbl4", .Location = New Point(8, 233), .Size = New Size(100, 20), .TabIndex = 107, .Text = "SP 4"}
        Me.SPLbl3 = New Label() With {.Name = "SPLbl3", .Location = New Point(8, 203), .Size = New Size(100, 20), .TabIndex = 108, .Text = "SP 3"}
        Me.SPLbl2 = New Label() With {.Name = "SPLbl2", .Location = New Point(8, 173), .Size = New Size(100, 20), .TabIndex = 109, .Text = "SP 2"}
        Me.SPLbl1 = New Label() With {.Name = "SPLbl1", .Location = New Point(8, 143), .Size = New Size(100, 20), .TabIndex = 110, .Text = "SP 1"}
        Me.ProfileCkBx = New CheckBox() With {.Name = "ProfileCkBx", .Location = New Point(270, 8), .Size = New Size(110, 22), .TabIndex = 111, .Text = "Profile"}
        Me.LoopLbl2 = New Label() With {.Name = "LoopLbl2", .Location = New Point(114, 173), .Size = New Size(100, 20), .TabIndex = 112, .Text = "Loop 2"}
        Me.LoopLbl3 = New Label() With {.Name = "LoopLbl3", .Location = New Point(114, 203), .Size = New Size(100, 20), .TabIndex = 113, .Text = "Loop 3"}
        Me.LoopLbl4 = New Label() With {.Name = "LoopLbl4", .Location = New Point(114, 233), .Size = New Size(100, 20), .TabIndex = 114, .Text = "Loop 4"}
        Me.CLPNamesLbl = New Label() With {.Name = "CLPNamesLbl", .Location = New Point(386, 8), .Size = New Size(100, 20), .TabIndex = 115, .Text = "Loop Names"}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(492, 8), .Size = New Size(100, 20), .TabIndex = 116, .Text = ""}
        Me.InnerTxBx2 = New TextBox() With {.Name = "InnerTxBx2", .Location = New Point(220, 173), .Size = New Size(100, 22), .TabIndex = 117}
        Me.InnerTxBx1 = New TextBox() With {.Name = "InnerTxBx1", .Location = New Point(220, 143), .Size = New Size(100, 22), .TabIndex = 118}
        Me.LPBtn4 = New Button() With {.Name = "LPBtn4", .Location = New Point(326, 233), .Size = New Size(100, 26), .TabIndex = 119, .Text = "YES", .UseVisualStyleBackColor = True}
        Me.CntrlTxBx4 = New TextBox() With {.Name = "CntrlTxBx4", .Location = New Point(432, 233), .Size = New Size(100, 22), .TabIndex = 120}
        Me.LPBtn3 = New Button() With {.Name = "LPBtn3", .Location = New Point(326, 203), .Size = New Size(100, 26), .TabIndex = 121, .Text = "YES", .UseVisualStyleBackColor = True}
        Me.LPBtn2 = New Button() With {.Name = "LPBtn2", .Location = New Point(326, 173), .Size = New Size(100, 26), .TabIndex = 122, .Text = "YES", .UseVisualStyleBackColor = True}
        Me.LPBtn1 = New Button() With {.Name = "LPBtn1", .Location = New Point(326, 143), .Size = New Size(100, 26), .TabIndex = 123, .Text = "YES", .UseVisualStyleBackColor = True}
        Me.F4TPartNumLbl = New Label() With {.Name = "F4TPartNumLbl", .Location = New Point(598, 8), .Size = New Size(100, 20), .TabIndex = 124, .Text = "F4 TPart Num"}
        Me.CntrlTxBx3 = New TextBox() With {.Name = "CntrlTxBx3", .Location = New Point(432, 203), .Size = New Size(100, 22), .TabIndex = 125}
        Me.CntrlTxBx2 = New TextBox() With {.Name = "CntrlTxBx2", .Location = New Point(432, 173), .Size = New Size(100, 22), .TabIndex = 126}
        Me.CntrlTxBx1 = New TextBox() With {.Name = "CntrlTxBx1", .Location = New Point(432, 143), .Size = New Size(100, 22), .TabIndex = 127}
        Me.LimitGrpBx = New GroupBox() With {.Name = "LimitGrpBx", .Location = New Point(456, 387), .Size = New Size(238, 122), .TabIndex = 128, .Text = "Limit"}
        Me.LimitTxBx2 = New TextBox() With {.Name = "LimitTxBx2", .Location = New Point(8, 80), .Size = New Size(100, 22), .TabIndex = 129}
        Me.LimitLbl2 = New Label() With {.Name = "LimitLbl2", .Location = New Point(114, 80), .Size = New Size(100, 20), .TabIndex = 130, .Text = "Limit 2"}
        Me.LimitTxBx1 = New TextBox() With {.Name = "LimitTxBx1", .Location = New Point(8, 54), .Size = New Size(100, 22), .TabIndex = 131}
        Me.LimitLbl1 = New Label() With {.Name = "LimitLbl1", .Location = New Point(114, 54), .Size = New Size(100, 20), .TabIndex = 132, .Text = "Limit 1"}
        Me.Label16 = New Label() With {.Name = "Label16", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 133, .Text = "Limit Name"}
        Me.InfoLbl1 = New Label() With {.Name = "InfoLbl1", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 134, .Text = "Info 1"}
        Me.IPLabelGrpBx = New GroupBox() With {.Name = "IPLabelGrpBx", .Location = New Point(8, 363), .Size = New Size(132, 214), .TabIndex = 135, .Text = "IPLabel"}
        Me.IPLbl1F = New Label() With {.Name = "IPLbl1F", .Location = New Point(8, 54), .Size = New Size(100, 20), .TabIndex = 136, .Text = "IP 1 F"}
        Me.IPLbl6F = New Label() With {.Name = "IPLbl6F", .Location = New Point(8, 174), .Size = New Size(100, 20), .TabIndex = 137, .Text = "IP 6 F"}
        Me.IPLbl5F = New Label() With {.Name = "IPLbl5F", .Location = New Point(8, 150), .Size = New Size(100, 20), .TabIndex = 138, .Text = "IP 5 F"}
        Me.IPLbl4F = New Label() With {.Name = "IPLbl4F", .Location = New Point(8, 126), .Size = New Size(100, 20), .TabIndex = 139, .Text = "IP 4 F"}
        Me.IPLbl3F = New Label() With {.Name = "IPLbl3F", .Location = New Point(8, 102), .Size = New Size(100, 20), .TabIndex = 140, .Text = "IP 3 F"}
        Me.IPLbl2F = New Label() With {.Name = "IPLbl2F", .Location = New Point(8, 78), .Size = New Size(100, 20), .TabIndex = 141, .Text = "IP 2 F"}
        Me.IPNoteLblF = New Label() With {.Name = "IPNoteLblF", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 142, .Text = "IPNote F"}
        Me.PVInfoLbl = New Label() With {.Name = "PVInfoLbl", .Location = New Point(8, 109), .Size = New Size(100, 20), .TabIndex = 143, .Text = "PVInfo"}
        Me.PV2UnitsTxBx = New TextBox() With {.Name = "PV2UnitsTxBx", .Location = New Point(538, 173), .Size = New Size(100, 22), .TabIndex = 144}
        Me.PV1UnitsTxBx = New TextBox() With {.Name = "PV1UnitsTxBx", .Location = New Point(538, 143), .Size = New Size(100, 22), .TabIndex = 145}
        Me.ProfileLbl2 = New Label() With {.Name = "ProfileLbl2", .Location = New Point(644, 173), .Size = New Size(100, 20), .TabIndex = 146, .Text = "Profile 2"}
        Me.ProfileLbl1 = New Label() With {.Name = "ProfileLbl1", .Location = New Point(644, 143), .Size = New Size(100, 20), .TabIndex = 147, .Text = "Profile 1"}
        Me.NameLbl = New Label() With {.Name = "NameLbl", .Location = New Point(114, 109), .Size = New Size(100, 20), .TabIndex = 148, .Text = "Name"}
        Me.LP3CkBx = New CheckBox() With {.Name = "LP3CkBx", .Location = New Point(8, 325), .Size = New Size(110, 22), .TabIndex = 149, .Text = "LP3"}
        Me.LP2CkBx = New CheckBox() With {.Name = "LP2CkBx", .Location = New Point(8, 299), .Size = New Size(110, 22), .TabIndex = 150, .Text = "LP2"}
        Me.LP1CkBx = New CheckBox() With {.Name = "LP1CkBx", .Location = New Point(8, 273), .Size = New Size(110, 22), .TabIndex = 151, .Text = "LP1"}
        Me.LP4CkBx = New CheckBox() With {.Name = "LP4CkBx", .Location = New Point(8, 351), .Size = New Size(110, 22), .TabIndex = 152, .Text = "LP4"}
        Me.CntrlUnitLbl2 = New TextBox() With {.Name = "CntrlUnitLbl2", .Location = New Point(124, 299), .Size = New Size(100, 22), .TabIndex = 153}
        Me.CntrlUnitLbl1 = New TextBox() With {.Name = "CntrlUnitLbl1", .Location = New Point(124, 273), .Size = New Size(100, 22), .TabIndex = 154}
        Me.CntrlUnitLbl4 = New TextBox() With {.Name = "CntrlUnitLbl4", .Location = New Point(124, 351), .Size = New Size(100, 22), .TabIndex = 155}
        Me.CntrlUnitLbl3 = New TextBox() With {.Name = "CntrlUnitLbl3", .Location = New Point(124, 325), .Size = New Size(100, 22), .TabIndex = 156}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(220, 109), .AutoSize = True, .TabIndex = 157, .Text = "Inner Loop Name"}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(326, 109), .AutoSize = True, .TabIndex = 158, .Text = "Control Loop Used"}
        Me.LoopLbl1 = New Label() With {.Name = "LoopLbl1", .Location = New Point(114, 143), .Size = New Size(100, 20), .TabIndex = 159, .Text = "Loop 1"}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(432, 109), .Size = New Size(100, 20), .TabIndex = 160, .Text = "Loop Name"}
        Me.DigitalInTxBx4 = New TextBox() With {.Name = "DigitalInTxBx4", .Location = New Point(230, 351), .Size = New Size(100, 22), .TabIndex = 161}
        Me.DigitalInTxBx3 = New TextBox() With {.Name = "DigitalInTxBx3", .Location = New Point(230, 325), .Size = New Size(100, 22), .TabIndex = 162}
        Me.DigitalInTxBx2 = New TextBox() With {.Name = "DigitalInTxBx2", .Location = New Point(230, 299), .Size = New Size(100, 22), .TabIndex = 163}
        Me.DigitalInTxBx1 = New TextBox() With {.Name = "DigitalInTxBx1", .Location = New Point(230, 273), .Size = New Size(100, 22), .TabIndex = 164}
        Me.PV4UnitsTxBx = New TextBox() With {.Name = "PV4UnitsTxBx", .Location = New Point(538, 233), .Size = New Size(100, 22), .TabIndex = 165}
        Me.PV3UnitsTxBx = New TextBox() With {.Name = "PV3UnitsTxBx", .Location = New Point(538, 203), .Size = New Size(100, 22), .TabIndex = 166}
        Me.ProfileLbl4 = New Label() With {.Name = "ProfileLbl4", .Location = New Point(644, 233), .Size = New Size(100, 20), .TabIndex = 167, .Text = "Profile 4"}
        Me.ProfileLbl3 = New Label() With {.Name = "ProfileLbl3", .Location = New Point(644, 203), .Size = New Size(100, 20), .TabIndex = 168, .Text = "Profile 3"}
        Me.AnalogScaleLbl = New Label() With {.Name = "AnalogScaleLbl", .Location = New Point(114, 34), .Size = New Size(100, 20), .TabIndex = 169, .Text = "Analog Scale"}
        Me.AnalogScaleCmBx = New ComboBox() With {.Name = "AnalogScaleCmBx", .Location = New Point(220, 34), .Size = New Size(110, 24), .TabIndex = 170}
        Me.AnalogScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.AnalogSclLbl = New Label() With {.Name = "AnalogSclLbl", .Location = New Point(538, 109), .Size = New Size(100, 20), .TabIndex = 171, .Text = "Input Scale"}
        Me.InputScaleCmBx = New ComboBox() With {.Name = "InputScaleCmBx", .Location = New Point(644, 109), .Size = New Size(110, 24), .TabIndex = 172}
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.SerialBtn = New Button() With {.Name = "SerialBtn", .Location = New Point(114, 8), .Size = New Size(100, 26), .TabIndex = 173, .Text = "Serial", .UseVisualStyleBackColor = True}
        Me.ComLbl = New Label() With {.Name = "ComLbl", .Location = New Point(220, 8), .Size = New Size(100, 20), .TabIndex = 174, .Text = "Com"}
        Me.ReadOnlyCkBx12 = New CheckBox() With {.Name = "ReadOnlyCkBx12", .Location = New Point(8, 248), .Size = New Size(110, 22), .TabIndex = 175, .Text = "Read Only"}
        Me.ReadOnlyCkBx9 = New CheckBox() With {.Name = "ReadOnlyCkBx9", .Location = New Point(8, 158), .Size = New Size(110, 22), .TabIndex = 176, .Text = "Read Only"}
        Me.ReadOnlyCkBx8 = New CheckBox() With {.Name = "ReadOnlyCkBx8", .Location = New Point(8, 128), .Size = New Size(110, 22), .TabIndex = 177, .Text = "Read Only"}
        Me.ReadOnlyCkBx11 = New CheckBox() With {.Name = "ReadOnlyCkBx11", .Location = New Point(8, 218), .Size = New Size(110, 22), .TabIndex = 178, .Text = "Read Only"}
        Me.ReadOnlyCkBx10 = New CheckBox() With {.Name = "ReadOnlyCkBx10", .Location = New Point(8, 188), .Size = New Size(110, 22), .TabIndex = 179, .Text = "Read Only"}
        Me.ReadOnlyCkBx7 = New CheckBox() With {.Name = "ReadOnlyCkBx7", .Location = New Point(8, 98), .Size = New Size(110, 22), .TabIndex = 180, .Text = "Read Only"}
        Me.ReadOnlyCkBx6 = New CheckBox() With {.Name = "ReadOnlyCkBx6", .Location = New Point(8, 68), .Size = New Size(110, 22), .TabIndex = 181, .Text = "Read Only"}
        Me.ReadOnlyCkBx5 = New CheckBox() With {.Name = "ReadOnlyCkBx5", .Location = New Point(8, 38), .Size = New Size(110, 22), .TabIndex = 182, .Text = "Read Only"}
        Me.Var8Lbl = New Label() With {.Name = "Var8Lbl", .Location = New Point(124, 128), .Size = New Size(100, 20), .TabIndex = 183, .Text = "Var 8"}
        Me.Var8Type = New Button() With {.Name = "Var8Type", .Location = New Point(230, 128), .Size = New Size(100, 26), .TabIndex = 184, .Text = "Var 8 Type", .UseVisualStyleBackColor = True}
        Me.Var7Lbl = New Label() With {.Name = "Var7Lbl", .Location = New Point(124, 98), .Size = New Size(100, 20), .TabIndex = 185, .Text = "Var 7"}
        Me.Var7Type = New Button() With {.Name = "Var7Type", .Location = New Point(230, 98), .Size = New Size(100, 26), .TabIndex = 186, .Text = "Var 7 Type", .UseVisualStyleBackColor = True}
        Me.Var6Lbl = New Label() With {.Name = "Var6Lbl", .Location = New Point(124, 68), .Size = New Size(100, 20), .TabIndex = 187, .Text = "Var 6"}
        Me.Var6Type = New Button() With {.Name = "Var6Type", .Location = New Point(230, 68), .Size = New Size(100, 26), .TabIndex = 188, .Text = "Var 6 Type", .UseVisualStyleBackColor = True}
        Me.Var5Lbl = New Label() With {.Name = "Var5Lbl", .Location = New Point(124, 38), .Size = New Size(100, 20), .TabIndex = 189, .Text = "Var 5"}
        Me.Var5Type = New Button() With {.Name = "Var5Type", .Location = New Point(230, 38), .Size = New Size(100, 26), .TabIndex = 190, .Text = "Var 5 Type", .UseVisualStyleBackColor = True}
        Me.VarText8 = New TextBox() With {.Name = "VarText8", .Location = New Point(336, 128), .Size = New Size(100, 22), .TabIndex = 191}
        Me.VarText7 = New TextBox() With {.Name = "VarText7", .Location = New Point(336, 98), .Size = New Size(100, 22), .TabIndex = 192}
        Me.VarText6 = New TextBox() With {.Name = "VarText6", .Location = New Point(336, 68), .Size = New Size(100, 22), .TabIndex = 193}
        Me.VarText5 = New TextBox() With {.Name = "VarText5", .Location = New Point(336, 38), .Size = New Size(100, 22), .TabIndex = 194}
        Me.VarButton8 = New Button() With {.Name = "VarButton8", .Location = New Point(442, 128), .Size = New Size(100, 26), .TabIndex = 195, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton7 = New Button() With {.Name = "VarButton7", .Location = New Point(442, 98), .Size = New Size(100, 26), .TabIndex = 196, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton6 = New Button() With {.Name = "VarButton6", .Location = New Point(442, 68), .Size = New Size(100, 26), .TabIndex = 197, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton5 = New Button() With {.Name = "VarButton5", .Location = New Point(442, 38), .Size = New Size(100, 26), .TabIndex = 198, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.Var12Lbl = New Label() With {.Name = "Var12Lbl", .Location = New Point(124, 248), .Size = New Size(100, 20), .TabIndex = 199, .Text = "Var 12"}
        Me.Var12Type = New Button() With {.Name = "Var12Type", .Location = New Point(230, 248), .Size = New Size(100, 26), .TabIndex = 200, .Text = "Var 12 Type", .UseVisualStyleBackColor = True}
        Me.Var11Lbl = New Label() With {.Name = "Var11Lbl", .Location = New Point(124, 218), .Size = New Size(100, 20), .TabIndex = 201, .Text = "Var 11"}
        Me.Var11Type = New Button() With {.Name = "Var11Type", .Location = New Point(230, 218), .Size = New Size(100, 26), .TabIndex = 202, .Text = "Var 11 Type", .UseVisualStyleBackColor = True}
        Me.Var10Lbl = New Label() With {.Name = "Var10Lbl", .Location = New Point(124, 188), .Size = New Size(100, 20), .TabIndex = 203, .Text = "Var 10"}
        Me.Var10Type = New Button() With {.Name = "Var10Type", .Location = New Point(230, 188), .Size = New Size(100, 26), .TabIndex = 204, .Text = "Var 10 Type", .UseVisualStyleBackColor = True}
        Me.Var9Lbl = New Label() With {.Name = "Var9Lbl", .Location = New Point(124, 158), .Size = New Size(100, 20), .TabIndex = 205, .Text = "Var 9"}
        Me.Var9Type = New Button() With {.Name = "Var9Type", .Location = New Point(230, 158), .Size = New Size(100, 26), .TabIndex = 206, .Text = "Var 9 Type", .UseVisualStyleBackColor = True}
        Me.Label12 = New Label() With {.Name = "Label12", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 207, .Text = ""}
        Me.VarText12 = New TextBox() With {.Name = "VarText12", .Location = New Point(336, 248), .Size = New Size(100, 22), .TabIndex = 208}
        Me.VarText11 = New TextBox() With {.Name = "VarText11", .Location = New Point(336, 218), .Size = New Size(100, 22), .TabIndex = 209}
        Me.VarText10 = New TextBox() With {.Name = "VarText10", .Location = New Point(336, 188), .Size = New Size(100, 22), .TabIndex = 210}
        Me.VarText9 = New TextBox() With {.Name = "VarText9", .Location = New Point(336, 158), .Size = New Size(100, 22), .TabIndex = 211}
        Me.VarButton12 = New Button() With {.Name = "VarButton12", .Location = New Point(442, 248), .Size = New Size(100, 26), .TabIndex = 212, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton11 = New Button() With {.Name = "VarButton11", .Location = New Point(442, 218), .Size = New Size(100, 26), .TabIndex = 213, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton10 = New Button() With {.Name = "VarButton10", .Location = New Point(442, 188), .Size = New Size(100, 26), .TabIndex = 214, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton9 = New Button() With {.Name = "VarButton9", .Location = New Point(442, 158), .Size = New Size(100, 26), .TabIndex = 215, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(114, 8), .Size = New Size(100, 20), .TabIndex = 216, .Text = ""}
        Me.SaveFD = New SaveFileDialog()
        Me.OpenFD = New OpenFileDialog()
        Me.ExitButton = New Button() With {.Name = "ExitButton", .Location = New Point(8, 8), .Size = New Size(100, 26), .TabIndex = 217, .Text = "Exit", .UseVisualStyleBackColor = True}
        Me.NameTxtBx = New TextBox() With {.Name = "NameTxtBx", .Location = New Point(114, 8), .Size = New Size(100, 22), .TabIndex = 218}
        Me.F4TNamelbl = New Label() With {.Name = "F4TNamelbl", .Location = New Point(220, 8), .Size = New Size(100, 20), .TabIndex = 219, .Text = "F4 TName"}
        Me.EventsPage = New TabPage() With {.Name = "EventsPage", .Location = New Point(4, 25), .Size = New Size(778, 593), .TabIndex = 220, .Text = "Event Outputs", .UseVisualStyleBackColor = True}
        Me.EventText8 = New TextBox() With {.Name = "EventText8", .Location = New Point(8, 248), .Size = New Size(100, 22), .TabIndex = 221}
        Me.EventText7 = New TextBox() With {.Name = "EventText7", .Location = New Point(8, 218), .Size = New Size(100, 22), .TabIndex = 222}
        Me.EventText6 = New TextBox() With {.Name = "EventText6", .Location = New Point(8, 188), .Size = New Size(100, 22), .TabIndex = 223}
        Me.EventText5 = New TextBox() With {.Name = "EventText5", .Location = New Point(8, 158), .Size = New Size(100, 22), .TabIndex = 224}
        Me.EventText4 = New TextBox() With {.Name = "EventText4", .Location = New Point(8, 128), .Size = New Size(100, 22), .TabIndex = 225}
        Me.EventText3 = New TextBox() With {.Name = "EventText3", .Location = New Point(8, 98), .Size = New Size(100, 22), .TabIndex = 226}
        Me.EventText2 = New TextBox() With {.Name = "EventText2", .Location = New Point(8, 68), .Size = New Size(100, 22), .TabIndex = 227}
        Me.EventText1 = New TextBox() With {.Name = "EventText1", .Location = New Point(8, 38), .Size = New Size(100, 22), .TabIndex = 228}
        Me.OutButton8 = New Button() With {.Name = "OutButton8", .Location = New Point(114, 248), .Size = New Size(100, 26), .TabIndex = 229, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton7 = New Button() With {.Name = "OutButton7", .Location = New Point(114, 218), .Size = New Size(100, 26), .TabIndex = 230, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton6 = New Button() With {.Name = "OutButton6", .Location = New Point(114, 188), .Size = New Size(100, 26), .TabIndex = 231, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton5 = New Button() With {.Name = "OutButton5", .Location = New Point(114, 158), .Size = New Size(100, 26), .TabIndex = 232, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton4 = New Button() With {.Name = "OutButton4", .Location = New Point(114, 128), .Size = New Size(100, 26), .TabIndex = 233, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton3 = New Button() With {.Name = "OutButton3", .Location = New Point(114, 98), .Size = New Size(100, 26), .TabIndex = 234, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton2 = New Button() With {.Name = "OutButton2", .Location = New Point(114, 68), .Size = New Size(100, 26), .TabIndex = 235, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(8, 8), .AutoSize = True, .TabIndex = 236, .Text = "Event Output Name          Used            Read Only"}
        Me.OutButton1 = New Button() With {.Name = "OutButton1", .Location = New Point(114, 38), .Size = New Size(100, 26), .TabIndex = 237, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.AnalogInPage = New TabPage() With {.Name = "AnalogInPage", .Location = New Point(4, 25), .Size = New Size(778, 593), .TabIndex = 238, .Text = "Analog Inputs", .UseVisualStyleBackColor = True}
        Me.SetupTab = New TabControl() With {.Name = "SetupTab", .Location = New Point(8, 44), .Size = New Size(786, 622), .TabIndex = 239}
        Me.ReadOnly8 = New CheckBox() With {.Name = "ReadOnly8", .Location = New Point(220, 248), .Size = New Size(110, 22), .TabIndex = 240, .Text = "Read Only"}
        Me.ReadOnly7 = New CheckBox() With {.Name = "ReadOnly7", .Location = New Point(220, 218), .Size = New Size(110, 22), .TabIndex = 241, .Text = "Read Only"}
        Me.ReadOnly6 = New CheckBox() With {.Name = "ReadOnly6", .Location = New Point(220, 188), .Size = New Size(110, 22), .TabIndex = 242, .Text = "Read Only"}
        Me.ReadOnly5 = New CheckBox() With {.Name = "ReadOnly5", .Location = New Point(220, 158), .Size = New Size(110, 22), .TabIndex = 243, .Text = "Read Only"}
        Me.ReadOnly4 = New CheckBox() With {.Name = "ReadOnly4", .Location = New Point(220, 128), .Size = New Size(110, 22), .TabIndex = 244, .Text = "Read Only"}
        Me.ReadOnly3 = New CheckBox() With {.Name = "ReadOnly3", .Location = New Point(220, 98), .Size = New Size(110, 22), .TabIndex = 245, .Text = "Read Only"}
        Me.ReadOnly2 = New CheckBox() With {.Name = "ReadOnly2", .Location = New Point(220, 68), .Size = New Size(110, 22), .TabIndex = 246, .Text = "Read Only"}
        Me.ReadOnly1 = New CheckBox() With {.Name = "ReadOnly1", .Location = New Point(220, 38), .Size = New Size(110, 22), .TabIndex = 247, .Text = "Read Only"}
        Me.F4TScanTimer = New Timer(Me.components)
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.IPAddrLbl = New Label() With {.Name = "IPAddrLbl", .Location = New Point(326, 8), .Size = New Size(100, 20), .TabIndex = 248, .Text = "IPAddr"}
        Me.EditLbl = New Label() With {.Name = "EditLbl", .Location = New Point(432, 8), .AutoSize = True, .TabIndex = 249, .Text = "Edit Name Below If Desired!"}
        Me.VariablesPage = New TabPage() With {.Name = "VariablesPage", .Location = New Point(4, 25), .Size = New Size(778, 593), .TabIndex = 250, .Text = "Variables", .UseVisualStyleBackColor = True}
        Me.Comms = New TabPage() With {.Name = "Comms", .Location = New Point(4, 25), .Size = New Size(778, 593), .TabIndex = 251, .Text = "Communications", .UseVisualStyleBackColor = True}
        Me.F4TInfoLbl = New Label() With {.Name = "F4TInfoLbl", .Location = New Point(326, 8), .Size = New Size(100, 20), .TabIndex = 252, .Text = "F4 TInfo"}
        Me.ScanProgressBar = New ProgressBar() With {.Name = "ScanProgressBar", .Location = New Point(432, 8), .Size = New Size(200, 20), .TabIndex = 253}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(638, 8), .Size = New Size(100, 20), .TabIndex = 254, .Text = ""}
        Me.IPAddressLstBx = New ListBox() With {.Name = "IPAddressLstBx", .Location = New Point(8, 40), .Size = New Size(150, 95), .TabIndex = 255}
        Me.ConnectLbl = New Label() With {.Name = "ConnectLbl", .Location = New Point(164, 40), .Size = New Size(100, 20), .TabIndex = 256, .Text = "Connect"}
        Me.OrLbl = New Label() With {.Name = "OrLbl", .Location = New Point(270, 40), .Size = New Size(100, 20), .TabIndex = 257, .Text = "OR"}
        Me.ThumbsUpPxBx = New PictureBox() With {.Name = "ThumbsUpPxBx", .Location = New Point(376, 40), .Size = New Size(40, 40), .TabIndex = 258}
        Me.ScanLbl1 = New Label() With {.Name = "ScanLbl1", .Location = New Point(422, 40), .AutoSize = True, .TabIndex = 259, .Text = "Discovering F4T's On Local Network..."}
        Me.IpInfoLbl = New Label() With {.Name = "IpInfoLbl", .Location = New Point(528, 40), .Size = New Size(100, 20), .TabIndex = 260, .Text = "Ip Info"}
        Me.ModbusRTUCkBx = New CheckBox() With {.Name = "ModbusRTUCkBx", .Location = New Point(634, 40), .Size = New Size(110, 22), .TabIndex = 261, .Text = "Modbus RTU"}
        Me.CommsTitle = New Label() With {.Name = "CommsTitle", .Location = New Point(8, 141), .AutoSize = True, .TabIndex = 262, .Text = "Configure Ethernet Communications"}
        Me.BaudRateCmboBx = New ComboBox() With {.Name = "BaudRateCmboBx", .Location = New Point(114, 141), .Size = New Size(110, 24), .TabIndex = 263}
        Me.SerialTitleLbl = New Label() With {.Name = "SerialTitleLbl", .Location = New Point(230, 141), .AutoSize = True, .TabIndex = 264, .Text = "Configure Serial Communications"}
        Me.PCComLbl = New Label() With {.Name = "PCComLbl", .Location = New Point(336, 141), .AutoSize = True, .TabIndex = 265, .Text = "Select PC COM Port:"}
        Me.PortCmboBx = New ComboBox() With {.Name = "PortCmboBx", .Location = New Point(442, 141), .Size = New Size(110, 24), .TabIndex = 266}
        Me.BaudRateLbl = New Label() With {.Name = "BaudRateLbl", .Location = New Point(558, 141), .Size = New Size(100, 20), .TabIndex = 267, .Text = "Select Baud Rate:"}
        Me.NetworkAddrBtn = New Button() With {.Name = "NetworkAddrBtn", .Location = New Point(664, 141), .Size = New Size(100, 26), .TabIndex = 268, .Text = "Network Addr", .UseVisualStyleBackColor = True}
        Me.NetworkAddr = New Label() With {.Name = "NetworkAddr", .Location = New Point(8, 173), .Size = New Size(100, 20), .TabIndex = 269, .Text = "Network Addr"}
        Me.InfoLbl = New Label() With {.Name = "InfoLbl", .Location = New Point(114, 173), .Size = New Size(100, 20), .TabIndex = 270, .Text = "Info"}
        Me.IPaddressBtn = New Button() With {.Name = "IPaddressBtn", .Location = New Point(220, 173), .Size = New Size(100, 26), .TabIndex = 271, .Text = "IPaddress", .UseVisualStyleBackColor = True}
        Me.IPLabel0 = New Label() With {.Name = "IPLabel0", .Location = New Point(326, 173), .AutoSize = True, .TabIndex = 272, .Text = "Current F4T " & ControlChars.NewLine & "IP Address to Add:"}
        Me.IPLabel = New Label() With {.Name = "IPLabel", .Location = New Point(432, 173), .Size = New Size(100, 20), .TabIndex = 273, .Text = "IP"}
        Me.IPLbl1 = New Label() With {.Name = "IPLbl1", .Location = New Point(8, 209), .Size = New Size(100, 20), .TabIndex = 274, .Text = "IP 1"}
        Me.IPlbl2 = New Label() With {.Name = "IPlbl2", .Location = New Point(8, 233), .Size = New Size(100, 20), .TabIndex = 275, .Text = "IP 2"}
        Me.IPLbl3 = New Label() With {.Name = "IPLbl3", .Location = New Point(8, 257), .Size = New Size(100, 20), .TabIndex = 276, .Text = "IP 3"}
        Me.SuspendLayout()
        Me.Comms.Controls.AddRange(New System.Windows.Forms.Control() {Me.IPLbl4, Me.IPLbl5, Me.IPLbl6, Me.InfoLbl1, Me.IPLabelGrpBx, Me.SerialBtn, Me.ComLbl, Me.F4TInfoLbl, Me.ScanProgressBar, Me.Label1, Me.IPAddressLstBx, Me.ConnectLbl, Me.OrLbl, Me.ThumbsUpPxBx, Me.ScanLbl1, Me.IpInfoLbl, Me.ModbusRTUCkBx, Me.CommsTitle, Me.BaudRateCmboBx, Me.SerialTitleLbl, Me.PCComLbl, Me.PortCmboBx, Me.BaudRateLbl, Me.NetworkAddrBtn, Me.NetworkAddr, Me.InfoLbl, Me.IPaddressBtn, Me.IPLabel0, Me.IPLabel, Me.IPLbl1, Me.IPlbl2, Me.IPLbl3})
        Me.SetupTab.TabPages.AddRange(New TabPage() {Me.ConfigPage, Me.EventsPage, Me.AnalogInPage, Me.VariablesPage, Me.Comms})
        Me.AnalogInPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.Label11, Me.Label17, Me.Label26, Me.Label27, Me.Label28, Me.Units64, Me.Units63, Me.Units62, Me.Units61, Me.Units54, Me.Units53, Me.Units52, Me.Units51, Me.Units44, Me.Units43, Me.Units42, Me.Units41, Me.Units34, Me.Units33, Me.Units32, Me.Units31, Me.Units24, Me.Units23, Me.Units22, Me.Units21, Me.Units14, Me.Units13, Me.Units12, Me.Units11, Me.SlotTxBx64, Me.SlotTxBx63, Me.SlotTxBx62, Me.SlotTxBx61, Me.SlotTxBx54, Me.SlotTxBx53, Me.SlotTxBx52, Me.SlotTxBx51, Me.SlotTxBx44, Me.SlotTxBx43, Me.SlotTxBx42, Me.SlotTxBx41, Me.SlotTxBx34, Me.SlotTxBx33, Me.SlotTxBx32, Me.SlotTxBx31, Me.SlotTxBx24, Me.SlotTxBx23, Me.SlotTxBx22, Me.SlotTxBx21, Me.SlotTxBx14, Me.SlotTxBx13, Me.SlotTxBx12, Me.SlotTxBx11, Me.SlotCkBx64, Me.SlotCkBx63, Me.SlotCkBx62, Me.SlotCkBx61, Me.SlotCkBx54, Me.SlotCkBx53, Me.SlotCkBx52, Me.SlotCkBx51, Me.SlotCkBx44, Me.SlotCkBx43, Me.SlotCkBx42, Me.SlotCkBx41, Me.SlotCkBx34, Me.SlotCkBx33, Me.SlotCkBx32, Me.SlotCkBx31, Me.SlotCkBx24, Me.SlotCkBx23, Me.SlotCkBx22, Me.SlotCkBx21, Me.SlotCkBx14, Me.SlotCkBx13, Me.SlotCkBx12, Me.Label29, Me.SlotCkBx11, Me.Label30, Me.AnalogScaleLbl, Me.AnalogScaleCmBx})
        Me.ConfigPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.ChamberLbl, Me.ChamberLstBx, Me.PVGpBx, Me.SPLbl4, Me.SPLbl3, Me.SPLbl2, Me.SPLbl1, Me.ProfileCkBx, Me.LoopLbl2, Me.LoopLbl3, Me.LoopLbl4, Me.CLPNamesLbl, Me.Label2, Me.InnerTxBx2, Me.InnerTxBx1, Me.LPBtn4, Me.CntrlTxBx4, Me.LPBtn3, Me.LPBtn2, Me.LPBtn1, Me.F4TPartNumLbl, Me.CntrlTxBx3, Me.CntrlTxBx2, Me.CntrlTxBx1, Me.LimitGrpBx, Me.PVInfoLbl, Me.PV2UnitsTxBx, Me.PV1UnitsTxBx, Me.ProfileLbl2, Me.ProfileLbl1, Me.NameLbl, Me.LP3CkBx, Me.LP2CkBx, Me.LP1CkBx, Me.LP4CkBx, Me.CntrlUnitLbl2, Me.CntrlUnitLbl1, Me.CntrlUnitLbl4, Me.CntrlUnitLbl3, Me.Label7, Me.Label6, Me.LoopLbl1, Me.Label4, Me.DigitalInTxBx4, Me.DigitalInTxBx3, Me.DigitalInTxBx2, Me.DigitalInTxBx1, Me.PV4UnitsTxBx, Me.PV3UnitsTxBx, Me.ProfileLbl4, Me.ProfileLbl3, Me.AnalogSclLbl, Me.InputScaleCmBx})
        Me.PVGpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label25, Me.Label24, Me.Label23, Me.Label22, Me.Label21, Me.Label20, Me.PVInputLbl1, Me.Label19, Me.PVInputLbl2, Me.Label18, Me.PVInputLbl3, Me.PVUnitsLbl4, Me.PVInputLbl4, Me.PVUnitsLbl3, Me.PVSourceLbl1, Me.PVUnitsLbl2, Me.PVSourceLbl2, Me.PVUnitsLbl1, Me.PVSourceLbl3, Me.PVSourceLbl4})
        Me.LimitGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.LimitTxBx2, Me.LimitLbl2, Me.LimitTxBx1, Me.LimitLbl1, Me.Label16})
        Me.IPLabelGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.IPLbl1F, Me.IPLbl6F, Me.IPLbl5F, Me.IPLbl4F, Me.IPLbl3F, Me.IPLbl2F, Me.IPNoteLblF})
        Me.VariablesPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.ReadOnlyCkBx12, Me.ReadOnlyCkBx9, Me.ReadOnlyCkBx8, Me.ReadOnlyCkBx11, Me.ReadOnlyCkBx10, Me.ReadOnlyCkBx7, Me.ReadOnlyCkBx6, Me.ReadOnlyCkBx5, Me.Var8Lbl, Me.Var8Type, Me.Var7Lbl, Me.Var7Type, Me.Var6Lbl, Me.Var6Type, Me.Var5Lbl, Me.Var5Type, Me.VarText8, Me.VarText7, Me.VarText6, Me.VarText5, Me.VarButton8, Me.VarButton7, Me.VarButton6, Me.VarButton5, Me.Var12Lbl, Me.Var12Type, Me.Var11Lbl, Me.Var11Type, Me.Var10Lbl, Me.Var10Type, Me.Var9Lbl, Me.Var9Type, Me.Label12, Me.VarText12, Me.VarText11, Me.VarText10, Me.VarText9, Me.VarButton12, Me.VarButton11, Me.VarButton10, Me.VarButton9, Me.Label5})
        Me.EventsPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventText8, Me.EventText7, Me.EventText6, Me.EventText5, Me.EventText4, Me.EventText3, Me.EventText2, Me.EventText1, Me.OutButton8, Me.OutButton7, Me.OutButton6, Me.OutButton5, Me.OutButton4, Me.OutButton3, Me.OutButton2, Me.Label8, Me.OutButton1, Me.ReadOnly8, Me.ReadOnly7, Me.ReadOnly6, Me.ReadOnly5, Me.ReadOnly4, Me.ReadOnly3, Me.ReadOnly2, Me.ReadOnly1})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ExitButton, Me.NameTxtBx, Me.F4TNamelbl, Me.SetupTab, Me.IPAddrLbl, Me.EditLbl})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(810, 680)
        Me.Name = "Setup"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "F4T Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
