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


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.EditLbl = New Label() With {.Name = "EditLbl", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 0, .Text = "Edit"}
        Me.NameTxtBx = New TextBox() With {.Name = "NameTxtBx", .Location = New Point(114, 8), .Size = New Size(100, 22), .TabIndex = 1}
        Me.F4TNamelbl = New Label() With {.Name = "F4TNamelbl", .Location = New Point(220, 8), .Size = New Size(100, 20), .TabIndex = 2, .Text = "F4 TName"}
        Me.ExitButton = New Button() With {.Name = "ExitButton", .Location = New Point(326, 8), .Size = New Size(100, 26), .TabIndex = 3, .Text = "Exit", .UseVisualStyleBackColor = True}
        Me.IPAddrLbl = New Label() With {.Name = "IPAddrLbl", .Location = New Point(432, 8), .Size = New Size(100, 20), .TabIndex = 4, .Text = "IPAddr"}
        Me.AlarmTab = New TabControl() With {.Name = "AlarmTab", .Location = New Point(8, 44), .Size = New Size(786, 349), .TabIndex = 5}
        Me.Comms = New TabPage() With {.Name = "Comms", .Location = New Point(4, 25), .Size = New Size(778, 320), .TabIndex = 6, .Text = "Communications", .UseVisualStyleBackColor = True}
        Me.ComLbl = New Label() With {.Name = "ComLbl", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 7, .Text = "Com"}
        Me.SerialBtn = New Button() With {.Name = "SerialBtn", .Location = New Point(114, 8), .Size = New Size(100, 26), .TabIndex = 8, .Text = "Serial", .UseVisualStyleBackColor = True}
        Me.IPNoteLblF = New Label() With {.Name = "IPNoteLblF", .Location = New Point(220, 8), .Size = New Size(100, 20), .TabIndex = 9, .Text = "IPNote F"}
        Me.InfoLbl1 = New Label() With {.Name = "InfoLbl1", .Location = New Point(326, 8), .Size = New Size(100, 20), .TabIndex = 10, .Text = "Info 1"}
        Me.IPLabelGrpBx = New GroupBox() With {.Name = "IPLabelGrpBx", .Location = New Point(8, 276), .Size = New Size(120, 30), .TabIndex = 11, .Text = "IPLabel"}
        Me.IPLbl6F = New Label() With {.Name = "IPLbl6F", .Location = New Point(8, 242), .Size = New Size(100, 20), .TabIndex = 12, .Text = "IP 6 F"}
        Me.IPLbl5F = New Label() With {.Name = "IPLbl5F", .Location = New Point(8, 218), .Size = New Size(100, 20), .TabIndex = 13, .Text = "IP 5 F"}
        Me.IPLbl4F = New Label() With {.Name = "IPLbl4F", .Location = New Point(8, 194), .Size = New Size(100, 20), .TabIndex = 14, .Text = "IP 4 F"}
        Me.IPLbl3F = New Label() With {.Name = "IPLbl3F", .Location = New Point(8, 170), .Size = New Size(100, 20), .TabIndex = 15, .Text = "IP 3 F"}
        Me.IPLbl2F = New Label() With {.Name = "IPLbl2F", .Location = New Point(8, 146), .Size = New Size(100, 20), .TabIndex = 16, .Text = "IP 2 F"}
        Me.IPLbl1F = New Label() With {.Name = "IPLbl1F", .Location = New Point(8, 122), .Size = New Size(100, 20), .TabIndex = 17, .Text = "IP 1 F"}
        Me.F4TInfoLbl = New Label() With {.Name = "F4TInfoLbl", .Location = New Point(432, 8), .Size = New Size(100, 20), .TabIndex = 18, .Text = "F4 TInfo"}
        Me.ConnectLbl = New Label() With {.Name = "ConnectLbl", .Location = New Point(538, 8), .Size = New Size(100, 20), .TabIndex = 19, .Text = "Connect"}
        Me.OrLbl = New Label() With {.Name = "OrLbl", .Location = New Point(644, 8), .Size = New Size(100, 20), .TabIndex = 20, .Text = "Or"}
        Me.ThumbsUpPxBx = New PictureBox() With {.Name = "ThumbsUpPxBx", .Location = New Point(8, 40), .Size = New Size(40, 40), .TabIndex = 21}
        Me.IpInfoLbl = New Label() With {.Name = "IpInfoLbl", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 22, .Text = "Ip Info"}
        Me.ModbusRTUCkBx = New CheckBox() With {.Name = "ModbusRTUCkBx", .Location = New Point(54, 40), .Size = New Size(110, 22), .TabIndex = 23, .Text = "Modbus RTU"}
        Me.CommsTitle = New Label() With {.Name = "CommsTitle", .Location = New Point(170, 40), .Size = New Size(100, 20), .TabIndex = 24, .Text = "Comms Title"}
        Me.BaudRateCmboBx = New ComboBox() With {.Name = "BaudRateCmboBx", .Location = New Point(276, 40), .Size = New Size(110, 24), .TabIndex = 25}
        Me.SerialTitleLbl = New Label() With {.Name = "SerialTitleLbl", .Location = New Point(392, 40), .Size = New Size(100, 20), .TabIndex = 26, .Text = "Serial Title"}
        Me.PCComLbl = New Label() With {.Name = "PCComLbl", .Location = New Point(498, 40), .Size = New Size(100, 20), .TabIndex = 27, .Text = "PCCom"}
        Me.PortCmboBx = New ComboBox() With {.Name = "PortCmboBx", .Location = New Point(604, 40), .Size = New Size(110, 24), .TabIndex = 28}
        Me.BaudRateLbl = New Label() With {.Name = "BaudRateLbl", .Location = New Point(8, 86), .Size = New Size(100, 20), .TabIndex = 29, .Text = "Baud Rate"}
        Me.NetworkAddrBtn = New Button() With {.Name = "NetworkAddrBtn", .Location = New Point(114, 86), .Size = New Size(100, 26), .TabIndex = 30, .Text = "Network Addr", .UseVisualStyleBackColor = True}
        Me.NetworkAddr = New Label() With {.Name = "NetworkAddr", .Location = New Point(220, 86), .Size = New Size(100, 20), .TabIndex = 31, .Text = "Network Addr"}
        Me.InfoLbl = New Label() With {.Name = "InfoLbl", .Location = New Point(326, 86), .Size = New Size(100, 20), .TabIndex = 32, .Text = "Info"}
        Me.IPaddressBtn = New Button() With {.Name = "IPaddressBtn", .Location = New Point(432, 86), .Size = New Size(100, 26), .TabIndex = 33, .Text = "IPaddress", .UseVisualStyleBackColor = True}
        Me.IPLabel0 = New Label() With {.Name = "IPLabel0", .Location = New Point(538, 86), .Size = New Size(100, 20), .TabIndex = 34, .Text = "IP 0"}
        Me.IPLabel = New Label() With {.Name = "IPLabel", .Location = New Point(644, 86), .Size = New Size(100, 20), .TabIndex = 35, .Text = "IP"}
        Me.ConfigPage = New TabPage() With {.Name = "ConfigPage", .Location = New Point(4, 25), .Size = New Size(778, 320), .TabIndex = 36, .Text = "Configuration", .UseVisualStyleBackColor = True}
        Me.AnalogSclLbl = New Label() With {.Name = "AnalogSclLbl", .Location = New Point(114, 8), .Size = New Size(100, 20), .TabIndex = 37, .Text = "Analog Scl"}
        Me.InputScaleCmBx = New ComboBox() With {.Name = "InputScaleCmBx", .Location = New Point(220, 8), .Size = New Size(110, 24), .TabIndex = 38}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(336, 8), .Size = New Size(100, 20), .TabIndex = 39, .Text = ""}
        Me.LoopLbl1 = New Label() With {.Name = "LoopLbl1", .Location = New Point(8, 72), .Size = New Size(100, 20), .TabIndex = 40, .Text = "Loop 1"}
        Me.LoopLbl2 = New Label() With {.Name = "LoopLbl2", .Location = New Point(8, 98), .Size = New Size(100, 20), .TabIndex = 41, .Text = "Loop 2"}
        Me.LoopLbl3 = New Label() With {.Name = "LoopLbl3", .Location = New Point(8, 124), .Size = New Size(100, 20), .TabIndex = 42, .Text = "Loop 3"}
        Me.CLPNamesLbl = New Label() With {.Name = "CLPNamesLbl", .Location = New Point(442, 8), .Size = New Size(100, 20), .TabIndex = 43, .Text = "CLPNames"}
        Me.CntrlTxBx3 = New TextBox() With {.Name = "CntrlTxBx3", .Location = New Point(114, 124), .Size = New Size(100, 22), .TabIndex = 44}
        Me.CntrlTxBx2 = New TextBox() With {.Name = "CntrlTxBx2", .Location = New Point(114, 98), .Size = New Size(100, 22), .TabIndex = 45}
        Me.CntrlTxBx1 = New TextBox() With {.Name = "CntrlTxBx1", .Location = New Point(114, 72), .Size = New Size(100, 22), .TabIndex = 46}
        Me.EventsPage = New TabPage() With {.Name = "EventsPage", .Location = New Point(4, 25), .Size = New Size(778, 320), .TabIndex = 47, .Text = "Event Outputs", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 48, .Text = ""}
        Me.ReadOnly6 = New CheckBox() With {.Name = "ReadOnly6", .Location = New Point(346, 38), .Size = New Size(110, 22), .TabIndex = 49, .Text = "Read Only 6"}
        Me.ReadOnly5 = New CheckBox() With {.Name = "ReadOnly5", .Location = New Point(8, 158), .Size = New Size(110, 22), .TabIndex = 50, .Text = "Read Only 5"}
        Me.ReadOnly4 = New CheckBox() With {.Name = "ReadOnly4", .Location = New Point(8, 128), .Size = New Size(110, 22), .TabIndex = 51, .Text = "Read Only 4"}
        Me.ReadOnly3 = New CheckBox() With {.Name = "ReadOnly3", .Location = New Point(8, 98), .Size = New Size(110, 22), .TabIndex = 52, .Text = "Read Only 3"}
        Me.ReadOnly2 = New CheckBox() With {.Name = "ReadOnly2", .Location = New Point(8, 68), .Size = New Size(110, 22), .TabIndex = 53, .Text = "Read Only 2"}
        Me.ReadOnly1 = New CheckBox() With {.Name = "ReadOnly1", .Location = New Point(8, 38), .Size = New Size(110, 22), .TabIndex = 54, .Text = "Read Only 1"}
        Me.EventText6 = New TextBox() With {.Name = "EventText6", .Location = New Point(462, 38), .Size = New Size(100, 22), .TabIndex = 55}
        Me.EventText5 = New TextBox() With {.Name = "EventText5", .Location = New Point(124, 158), .Size = New Size(100, 22), .TabIndex = 56}
        Me.EventText4 = New TextBox() With {.Name = "EventText4", .Location = New Point(124, 128), .Size = New Size(100, 22), .TabIndex = 57}
        Me.EventText3 = New TextBox() With {.Name = "EventText3", .Location = New Point(124, 98), .Size = New Size(100, 22), .TabIndex = 58}
        Me.EventText2 = New TextBox() With {.Name = "EventText2", .Location = New Point(124, 68), .Size = New Size(100, 22), .TabIndex = 59}
        Me.EventText1 = New TextBox() With {.Name = "EventText1", .Location = New Point(124, 38), .Size = New Size(100, 22), .TabIndex = 60}
        Me.OutButton6 = New Button() With {.Name = "OutButton6", .Location = New Point(568, 38), .Size = New Size(100, 26), .TabIndex = 61, .Text = "Out 6", .UseVisualStyleBackColor = True}
        Me.OutButton5 = New Button() With {.Name = "OutButton5", .Location = New Point(230, 158), .Size = New Size(100, 26), .TabIndex = 62, .Text = "Out 5", .UseVisualStyleBackColor = True}
        Me.OutButton4 = New Button() With {.Name = "OutButton4", .Location = New Point(230, 128), .Size = New Size(100, 26), .TabIndex = 63, .Text = "Out 4", .UseVisualStyleBackColor = True}
        Me.OutButton3 = New Button() With {.Name = "OutButton3", .Location = New Point(230, 98), .Size = New Size(100, 26), .TabIndex = 64, .Text = "Out 3", .UseVisualStyleBackColor = True}
        Me.OutButton2 = New Button() With {.Name = "OutButton2", .Location = New Point(230, 68), .Size = New Size(100, 26), .TabIndex = 65, .Text = "Out 2", .UseVisualStyleBackColor = True}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(114, 8), .Size = New Size(100, 20), .TabIndex = 66, .Text = ""}
        Me.OutButton1 = New Button() With {.Name = "OutButton1", .Location = New Point(230, 38), .Size = New Size(100, 26), .TabIndex = 67, .Text = "Out 1", .UseVisualStyleBackColor = True}
        Me.ControlLbl = New Label() With {.Name = "ControlLbl", .Location = New Point(548, 8), .Size = New Size(100, 20), .TabIndex = 68, .Text = "Control"}
        Me.LimitCkBx = New CheckBox() With {.Name = "LimitCkBx", .Location = New Point(654, 8), .Size = New Size(110, 22), .TabIndex = 69, .Text = "Limit"}
        Me.CtrlTypeCmBx = New ComboBox() With {.Name = "CtrlTypeCmBx", .Location = New Point(8, 38), .Size = New Size(110, 24), .TabIndex = 70}
        Me.ReadOnly8 = New CheckBox() With {.Name = "ReadOnly8", .Location = New Point(346, 98), .Size = New Size(110, 22), .TabIndex = 71, .Text = "Read Only 8"}
        Me.ReadOnly7 = New CheckBox() With {.Name = "ReadOnly7", .Location = New Point(346, 68), .Size = New Size(110, 22), .TabIndex = 72, .Text = "Read Only 7"}
        Me.EventText8 = New TextBox() With {.Name = "EventText8", .Location = New Point(462, 98), .Size = New Size(100, 22), .TabIndex = 73}
        Me.EventText7 = New TextBox() With {.Name = "EventText7", .Location = New Point(462, 68), .Size = New Size(100, 22), .TabIndex = 74}
        Me.OutButton8 = New Button() With {.Name = "OutButton8", .Location = New Point(568, 98), .Size = New Size(100, 26), .TabIndex = 75, .Text = "Out 8", .UseVisualStyleBackColor = True}
        Me.OutButton7 = New Button() With {.Name = "OutButton7", .Location = New Point(568, 68), .Size = New Size(100, 26), .TabIndex = 76, .Text = "Out 7", .UseVisualStyleBackColor = True}
        Me.ReadOnly9 = New CheckBox() With {.Name = "ReadOnly9", .Location = New Point(346, 128), .Size = New Size(110, 22), .TabIndex = 77, .Text = "Read Only 9"}
        Me.EventText9 = New TextBox() With {.Name = "EventText9", .Location = New Point(462, 128), .Size = New Size(100, 22), .TabIndex = 78}
        Me.OutButton9 = New Button() With {.Name = "OutButton9", .Location = New Point(568, 128), .Size = New Size(100, 26), .TabIndex = 79, .Text = "Out 9", .UseVisualStyleBackColor = True}
        Me.AlarmPage = New TabPage() With {.Name = "AlarmPage", .Location = New Point(4, 25), .Size = New Size(778, 320), .TabIndex = 80, .Text = "Alarms", .UseVisualStyleBackColor = True}
        Me.Info2Lbl = New Label() With {.Name = "Info2Lbl", .Location = New Point(8, 8), .Size = New Size(100, 20), .TabIndex = 81, .Text = "Info 2"}
        Me.AlmTxBx8 = New TextBox() With {.Name = "AlmTxBx8", .Location = New Point(8, 220), .Size = New Size(100, 22), .TabIndex = 82}
        Me.AlmTxBx7 = New TextBox() With {.Name = "AlmTxBx7", .Location = New Point(8, 194), .Size = New Size(100, 22), .TabIndex = 83}
        Me.AlmTxBx6 = New TextBox() With {.Name = "AlmTxBx6", .Location = New Point(8, 168), .Size = New Size(100, 22), .TabIndex = 84}
        Me.AlmTxBx5 = New TextBox() With {.Name = "AlmTxBx5", .Location = New Point(8, 142), .Size = New Size(100, 22), .TabIndex = 85}
        Me.AlmTxBx4 = New TextBox() With {.Name = "AlmTxBx4", .Location = New Point(8, 116), .Size = New Size(100, 22), .TabIndex = 86}
        Me.AlmTxBx3 = New TextBox() With {.Name = "AlmTxBx3", .Location = New Point(8, 90), .Size = New Size(100, 22), .TabIndex = 87}
        Me.AlmTxBx2 = New TextBox() With {.Name = "AlmTxBx2", .Location = New Point(8, 64), .Size = New Size(100, 22), .TabIndex = 88}
        Me.AlmTxBx1 = New TextBox() With {.Name = "AlmTxBx1", .Location = New Point(8, 38), .Size = New Size(100, 22), .TabIndex = 89}
        Me.TitleLbl = New Label() With {.Name = "TitleLbl", .Location = New Point(114, 8), .Size = New Size(100, 20), .TabIndex = 90, .Text = "Title"}
        Me.AlmCkBx8 = New CheckBox() With {.Name = "AlmCkBx8", .Location = New Point(114, 220), .Size = New Size(110, 22), .TabIndex = 91, .Text = "Alm 8"}
        Me.AlmCkBx7 = New CheckBox() With {.Name = "AlmCkBx7", .Location = New Point(114, 194), .Size = New Size(110, 22), .TabIndex = 92, .Text = "Alm 7"}
        Me.AlmCkBx6 = New CheckBox() With {.Name = "AlmCkBx6", .Location = New Point(114, 168), .Size = New Size(110, 22), .TabIndex = 93, .Text = "Alm 6"}
        Me.AlmCkBx5 = New CheckBox() With {.Name = "AlmCkBx5", .Location = New Point(114, 142), .Size = New Size(110, 22), .TabIndex = 94, .Text = "Alm 5"}
        Me.AlmCkBx4 = New CheckBox() With {.Name = "AlmCkBx4", .Location = New Point(114, 116), .Size = New Size(110, 22), .TabIndex = 95, .Text = "Alm 4"}
        Me.AlmCkBx3 = New CheckBox() With {.Name = "AlmCkBx3", .Location = New Point(114, 90), .Size = New Size(110, 22), .TabIndex = 96, .Text = "Alm 3"}
        Me.AlmCkBx2 = New CheckBox() With {.Name = "AlmCkBx2", .Location = New Point(114, 64), .Size = New Size(110, 22), .TabIndex = 97, .Text = "Alm 2"}
        Me.AlmCkBx1 = New CheckBox() With {.Name = "AlmCkBx1", .Location = New Point(114, 38), .Size = New Size(110, 22), .TabIndex = 98, .Text = "Alm 1"}
        Me.CntrlUnitLbl3 = New Label() With {.Name = "CntrlUnitLbl3", .Location = New Point(220, 124), .Size = New Size(100, 20), .TabIndex = 99, .Text = "Cntrl Unit 3"}
        Me.CntrlUnitLbl2 = New Label() With {.Name = "CntrlUnitLbl2", .Location = New Point(220, 98), .Size = New Size(100, 20), .TabIndex = 100, .Text = "Cntrl Unit 2"}
        Me.CntrlUnitLbl1 = New Label() With {.Name = "CntrlUnitLbl1", .Location = New Point(220, 72), .Size = New Size(100, 20), .TabIndex = 101, .Text = "Cntrl Unit 1"}
        Me.SuspendLayout()
        Me.AlarmTab.TabPages.AddRange(New TabPage() {Me.Comms, Me.ConfigPage, Me.EventsPage, Me.AlarmPage})
        Me.Comms.Controls.AddRange(New System.Windows.Forms.Control() {Me.ComLbl, Me.SerialBtn, Me.IPNoteLblF, Me.InfoLbl1, Me.IPLabelGrpBx, Me.IPLbl6F, Me.IPLbl5F, Me.IPLbl4F, Me.IPLbl3F, Me.IPLbl2F, Me.IPLbl1F, Me.F4TInfoLbl, Me.ConnectLbl, Me.OrLbl, Me.ThumbsUpPxBx, Me.ModbusRTUCkBx, Me.CommsTitle, Me.BaudRateCmboBx, Me.SerialTitleLbl, Me.PCComLbl, Me.PortCmboBx, Me.BaudRateLbl, Me.NetworkAddrBtn, Me.NetworkAddr, Me.InfoLbl, Me.IPaddressBtn, Me.IPLabel0, Me.IPLabel})
        Me.ConfigPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.IpInfoLbl, Me.AnalogSclLbl, Me.InputScaleCmBx, Me.Label6, Me.LoopLbl1, Me.LoopLbl2, Me.LoopLbl3, Me.CLPNamesLbl, Me.CntrlTxBx3, Me.CntrlTxBx2, Me.CntrlTxBx1, Me.ControlLbl, Me.LimitCkBx, Me.CtrlTypeCmBx, Me.CntrlUnitLbl3, Me.CntrlUnitLbl2, Me.CntrlUnitLbl1})
        Me.EventsPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.ReadOnly6, Me.ReadOnly5, Me.ReadOnly4, Me.ReadOnly3, Me.ReadOnly2, Me.ReadOnly1, Me.EventText6, Me.EventText5, Me.EventText4, Me.EventText3, Me.EventText2, Me.EventText1, Me.OutButton6, Me.OutButton5, Me.OutButton4, Me.OutButton3, Me.OutButton2, Me.Label8, Me.OutButton1, Me.ReadOnly8, Me.ReadOnly7, Me.EventText8, Me.EventText7, Me.OutButton8, Me.OutButton7, Me.ReadOnly9, Me.EventText9, Me.OutButton9})
        Me.AlarmPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Info2Lbl, Me.AlmTxBx8, Me.AlmTxBx7, Me.AlmTxBx6, Me.AlmTxBx5, Me.AlmTxBx4, Me.AlmTxBx3, Me.AlmTxBx2, Me.AlmTxBx1, Me.TitleLbl, Me.AlmCkBx8, Me.AlmCkBx7, Me.AlmCkBx6, Me.AlmCkBx5, Me.AlmCkBx4, Me.AlmCkBx3, Me.AlmCkBx2, Me.AlmCkBx1})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.EditLbl, Me.NameTxtBx, Me.F4TNamelbl, Me.ExitButton, Me.IPAddrLbl, Me.AlarmTab})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(810, 407)
        Me.Name = "MCT4Setup"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "MCT4 Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
