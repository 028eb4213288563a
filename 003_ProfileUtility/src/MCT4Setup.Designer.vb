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
        Me.EditLbl = New Label() With {.Name = "EditLbl", .Location = New Point(272, 14), .Size = New Size(190, 20), .TabIndex = 0, .Text = "Edit Name If Desired!"}
        Me.NameTxtBx = New TextBox() With {.Name = "NameTxtBx", .Location = New Point(94, 11), .Size = New Size(170, 22), .TabIndex = 1}
        Me.F4TNamelbl = New Label() With {.Name = "F4TNamelbl", .Location = New Point(8, 14), .Size = New Size(84, 20), .TabIndex = 2, .Text = "MCT4 Name:"}
        Me.ExitButton = New Button() With {.Name = "ExitButton", .Location = New Point(700, 6), .Size = New Size(100, 34), .TabIndex = 3, .Text = "Save && Exit", .UseVisualStyleBackColor = True}
        Me.IPAddrLbl = New Label() With {.Name = "IPAddrLbl", .Location = New Point(470, 14), .Size = New Size(220, 20), .TabIndex = 4, .Text = "IP Address: xxx.xxx.xxx.xxx"}
        Me.AlarmTab = New TabControl() With {.Name = "AlarmTab", .Location = New Point(8, 48), .Size = New Size(794, 414), .TabIndex = 5}
        Me.Comms = New TabPage() With {.Name = "Comms", .Location = New Point(4, 25), .Size = New Size(786, 385), .TabIndex = 6, .Text = "Communications", .UseVisualStyleBackColor = True}
        Me.ComLbl = New Label() With {.Name = "ComLbl", .Location = New Point(600, 10), .Size = New Size(80, 20), .TabIndex = 7, .Text = "Connection:"}
        Me.SerialBtn = New Button() With {.Name = "SerialBtn", .Location = New Point(640, 44), .Size = New Size(130, 34), .TabIndex = 8, .Text = "Open Serial Port", .UseVisualStyleBackColor = True}
        Me.IPNoteLblF = New Label() With {.Name = "IPNoteLblF", .Location = New Point(8, 8), .Size = New Size(180, 64), .TabIndex = 9, .Text = "List of Network" & vbCrLf & "IP Addresses" & vbCrLf & "From Network Adapters" & vbCrLf & "Installed on this PC"}
        Me.InfoLbl1 = New Label() With {.Name = "InfoLbl1", .Location = New Point(250, 228), .Size = New Size(380, 20), .TabIndex = 10, .Text = "The other tabs appear once the port is opened."}
        Me.IPLabelGrpBx = New GroupBox() With {.Name = "IPLabelGrpBx", .Location = New Point(8, 74), .Size = New Size(133, 172), .TabIndex = 11, .Text = "PC IP Addresses"}
        Me.IPLbl6F = New Label() With {.Name = "IPLbl6F", .Location = New Point(16, 214), .Size = New Size(117, 20), .TabIndex = 12, .Text = "IP Address 6"}
        Me.IPLbl5F = New Label() With {.Name = "IPLbl5F", .Location = New Point(16, 190), .Size = New Size(117, 20), .TabIndex = 13, .Text = "IP Address 5"}
        Me.IPLbl4F = New Label() With {.Name = "IPLbl4F", .Location = New Point(16, 166), .Size = New Size(117, 20), .TabIndex = 14, .Text = "IP Address 4"}
        Me.IPLbl3F = New Label() With {.Name = "IPLbl3F", .Location = New Point(16, 142), .Size = New Size(117, 20), .TabIndex = 15, .Text = "IP Address 3"}
        Me.IPLbl2F = New Label() With {.Name = "IPLbl2F", .Location = New Point(16, 118), .Size = New Size(117, 20), .TabIndex = 16, .Text = "IP Address 2"}
        Me.IPLbl1F = New Label() With {.Name = "IPLbl1F", .Location = New Point(16, 94), .Size = New Size(117, 20), .TabIndex = 17, .Text = "IP Address 1"}
        Me.F4TInfoLbl = New Label() With {.Name = "F4TInfoLbl", .Location = New Point(250, 140), .Size = New Size(380, 80), .TabIndex = 18, .Text = "Enter the MCT4 IP address with the ""Enter MCT4" & vbCrLf & "IP Address"" button. When the Ethernet Port" & vbCrLf & "is opened, the Configuration, Event Outputs" & vbCrLf & "and Alarms tabs appear."}
        Me.ConnectLbl = New Label() With {.Name = "ConnectLbl", .Location = New Point(600, 200), .Size = New Size(180, 70), .TabIndex = 19, .Text = "Ethernet Port" & vbCrLf & "Opened!"}
        Me.OrLbl = New Label() With {.Name = "OrLbl", .Location = New Point(452, 58), .Size = New Size(36, 24), .TabIndex = 20, .Text = "Or"}
        Me.ThumbsUpPxBx = New PictureBox() With {.Name = "ThumbsUpPxBx", .Location = New Point(640, 120), .Size = New Size(64, 64), .TabIndex = 21}
        Me.IpInfoLbl = New Label() With {.Name = "IpInfoLbl", .Location = New Point(8, 252), .Size = New Size(236, 80), .TabIndex = 22, .Text = "Important: Make sure that" & vbCrLf & "one of the IP Addresses in" & vbCrLf & "the Box above is ""Green"" which" & vbCrLf & "means it is on the same subnet" & vbCrLf & "as the MCT4 IP Address."}
        Me.ModbusRTUCkBx = New CheckBox() With {.Name = "ModbusRTUCkBx", .Location = New Point(680, 8), .Size = New Size(100, 22), .TabIndex = 23, .Text = "Modbus RTU"}
        Me.CommsTitle = New Label() With {.Name = "CommsTitle", .Location = New Point(250, 8), .Size = New Size(340, 24), .TabIndex = 24, .Text = "Configure Ethernet Communications"}
        Me.BaudRateCmboBx = New ComboBox() With {.Name = "BaudRateCmboBx", .Location = New Point(352, 99), .Size = New Size(110, 24), .TabIndex = 25}
        Me.BaudRateCmboBx.Items.AddRange(New Object() {"38400", "19200", "9600"})
        Me.SerialTitleLbl = New Label() With {.Name = "SerialTitleLbl", .Location = New Point(250, 44), .Size = New Size(300, 20), .TabIndex = 26, .Text = "Serial Port Settings"}
        Me.PCComLbl = New Label() With {.Name = "PCComLbl", .Location = New Point(250, 72), .Size = New Size(100, 20), .TabIndex = 27, .Text = "PC Com Port:"}
        Me.PortCmboBx = New ComboBox() With {.Name = "PortCmboBx", .Location = New Point(352, 69), .Size = New Size(110, 24), .TabIndex = 28}
        Me.BaudRateLbl = New Label() With {.Name = "BaudRateLbl", .Location = New Point(250, 102), .Size = New Size(100, 20), .TabIndex = 29, .Text = "Baud Rate:"}
        Me.NetworkAddrBtn = New Button() With {.Name = "NetworkAddrBtn", .Location = New Point(250, 132), .Size = New Size(140, 30), .TabIndex = 30, .Text = "Modbus Address", .UseVisualStyleBackColor = True}
        Me.NetworkAddr = New Label() With {.Name = "NetworkAddr", .Location = New Point(396, 138), .Size = New Size(80, 20), .TabIndex = 31, .Text = ""}
        Me.InfoLbl = New Label() With {.Name = "InfoLbl", .Location = New Point(250, 112), .Size = New Size(380, 20), .TabIndex = 32, .Text = "*Enter the IP address set on the MCT4."}
        Me.IPaddressBtn = New Button() With {.Name = "IPaddressBtn", .Location = New Point(496, 44), .Size = New Size(120, 60), .TabIndex = 33, .Text = "Enter MCT4" & vbCrLf & "IP Address", .UseVisualStyleBackColor = True}
        Me.IPLabel0 = New Label() With {.Name = "IPLabel0", .Location = New Point(250, 44), .Size = New Size(190, 34), .TabIndex = 34, .Text = "Current MCT4" & vbCrLf & "IP Address to Add:"}
        Me.IPLabel = New Label() With {.Name = "IPLabel", .Location = New Point(250, 80), .Size = New Size(190, 24), .TabIndex = 35, .Text = "xxx.xxx.xxx.xxx"}
        Me.ConfigPage = New TabPage() With {.Name = "ConfigPage", .Location = New Point(4, 25), .Size = New Size(786, 385), .TabIndex = 36, .Text = "Configuration", .UseVisualStyleBackColor = True}
        Me.AnalogSclLbl = New Label() With {.Name = "AnalogSclLbl", .Location = New Point(12, 200), .Size = New Size(150, 20), .TabIndex = 37, .Text = "Input Scale"}
        Me.InputScaleCmBx = New ComboBox() With {.Name = "InputScaleCmBx", .Location = New Point(170, 196), .Size = New Size(140, 24), .TabIndex = 38}
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(384, 56), .Size = New Size(80, 20), .TabIndex = 39, .Text = "Units"}
        Me.LoopLbl1 = New Label() With {.Name = "LoopLbl1", .Location = New Point(12, 82), .Size = New Size(150, 20), .TabIndex = 40, .Text = "Control Loop 1"}
        Me.LoopLbl2 = New Label() With {.Name = "LoopLbl2", .Location = New Point(12, 118), .Size = New Size(150, 20), .TabIndex = 41, .Text = "Control Loop 2"}
        Me.LoopLbl3 = New Label() With {.Name = "LoopLbl3", .Location = New Point(12, 154), .Size = New Size(150, 20), .TabIndex = 42, .Text = "Control Loop 3"}
        Me.CLPNamesLbl = New Label() With {.Name = "CLPNamesLbl", .Location = New Point(170, 56), .Size = New Size(200, 20), .TabIndex = 43, .Text = "Loop Names"}
        Me.CntrlTxBx3 = New TextBox() With {.Name = "CntrlTxBx3", .Location = New Point(170, 151), .Size = New Size(200, 22), .TabIndex = 44, .Text = "Loop 3"}
        Me.CntrlTxBx2 = New TextBox() With {.Name = "CntrlTxBx2", .Location = New Point(170, 115), .Size = New Size(200, 22), .TabIndex = 45, .Text = "Loop 2"}
        Me.CntrlTxBx1 = New TextBox() With {.Name = "CntrlTxBx1", .Location = New Point(170, 79), .Size = New Size(200, 22), .TabIndex = 46, .Text = "Loop 1"}
        Me.EventsPage = New TabPage() With {.Name = "EventsPage", .Location = New Point(4, 25), .Size = New Size(786, 385), .TabIndex = 47, .Text = "Event Outputs", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(12, 10), .Size = New Size(180, 20), .TabIndex = 48, .Text = "Event Output Name"}
        Me.ReadOnly6 = New CheckBox() With {.Name = "ReadOnly6", .Location = New Point(316, 214), .Size = New Size(110, 22), .TabIndex = 49, .Text = "Read Only"}
        Me.ReadOnly5 = New CheckBox() With {.Name = "ReadOnly5", .Location = New Point(316, 178), .Size = New Size(110, 22), .TabIndex = 50, .Text = "Read Only"}
        Me.ReadOnly4 = New CheckBox() With {.Name = "ReadOnly4", .Location = New Point(316, 142), .Size = New Size(110, 22), .TabIndex = 51, .Text = "Read Only"}
        Me.ReadOnly3 = New CheckBox() With {.Name = "ReadOnly3", .Location = New Point(316, 106), .Size = New Size(110, 22), .TabIndex = 52, .Text = "Read Only"}
        Me.ReadOnly2 = New CheckBox() With {.Name = "ReadOnly2", .Location = New Point(316, 70), .Size = New Size(110, 22), .TabIndex = 53, .Text = "Read Only"}
        Me.ReadOnly1 = New CheckBox() With {.Name = "ReadOnly1", .Location = New Point(316, 34), .Size = New Size(110, 22), .TabIndex = 54, .Text = "Read Only"}
        Me.EventText6 = New TextBox() With {.Name = "EventText6", .Location = New Point(12, 214), .Size = New Size(180, 22), .TabIndex = 55, .Text = "Event 6 Output"}
        Me.EventText5 = New TextBox() With {.Name = "EventText5", .Location = New Point(12, 178), .Size = New Size(180, 22), .TabIndex = 56, .Text = "Event 5 Output"}
        Me.EventText4 = New TextBox() With {.Name = "EventText4", .Location = New Point(12, 142), .Size = New Size(180, 22), .TabIndex = 57, .Text = "Event 4 Output"}
        Me.EventText3 = New TextBox() With {.Name = "EventText3", .Location = New Point(12, 106), .Size = New Size(180, 22), .TabIndex = 58, .Text = "Event 3 Output"}
        Me.EventText2 = New TextBox() With {.Name = "EventText2", .Location = New Point(12, 70), .Size = New Size(180, 22), .TabIndex = 59, .Text = "Event 2 Output"}
        Me.EventText1 = New TextBox() With {.Name = "EventText1", .Location = New Point(12, 34), .Size = New Size(180, 22), .TabIndex = 60, .Text = "Event 1 Output"}
        Me.OutButton6 = New Button() With {.Name = "OutButton6", .Location = New Point(200, 212), .Size = New Size(100, 26), .TabIndex = 61, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton5 = New Button() With {.Name = "OutButton5", .Location = New Point(200, 176), .Size = New Size(100, 26), .TabIndex = 62, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton4 = New Button() With {.Name = "OutButton4", .Location = New Point(200, 140), .Size = New Size(100, 26), .TabIndex = 63, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton3 = New Button() With {.Name = "OutButton3", .Location = New Point(200, 104), .Size = New Size(100, 26), .TabIndex = 64, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton2 = New Button() With {.Name = "OutButton2", .Location = New Point(200, 68), .Size = New Size(100, 26), .TabIndex = 65, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(200, 10), .Size = New Size(100, 20), .TabIndex = 66, .Text = "Used"}
        Me.OutButton1 = New Button() With {.Name = "OutButton1", .Location = New Point(200, 32), .Size = New Size(100, 26), .TabIndex = 67, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.ControlLbl = New Label() With {.Name = "ControlLbl", .Location = New Point(12, 14), .Size = New Size(150, 20), .TabIndex = 68, .Text = "Controller Type"}
        Me.LimitCkBx = New CheckBox() With {.Name = "LimitCkBx", .Location = New Point(420, 12), .Size = New Size(160, 22), .TabIndex = 69, .Text = "Limit Control"}
        Me.CtrlTypeCmBx = New ComboBox() With {.Name = "CtrlTypeCmBx", .Location = New Point(170, 10), .Size = New Size(220, 24), .TabIndex = 70}
        Me.CtrlTypeCmBx.Items.AddRange(New Object() {"Single Loop", "Cascade", "Two Loop", "One Loop Plus Cascade", "Three Loop"})
        Me.ReadOnly8 = New CheckBox() With {.Name = "ReadOnly8", .Location = New Point(316, 286), .Size = New Size(110, 22), .TabIndex = 71, .Text = "Read Only"}
        Me.ReadOnly7 = New CheckBox() With {.Name = "ReadOnly7", .Location = New Point(316, 250), .Size = New Size(110, 22), .TabIndex = 72, .Text = "Read Only"}
        Me.EventText8 = New TextBox() With {.Name = "EventText8", .Location = New Point(12, 286), .Size = New Size(180, 22), .TabIndex = 73, .Text = "Event 8 Output"}
        Me.EventText7 = New TextBox() With {.Name = "EventText7", .Location = New Point(12, 250), .Size = New Size(180, 22), .TabIndex = 74, .Text = "Event 7 Output"}
        Me.OutButton8 = New Button() With {.Name = "OutButton8", .Location = New Point(200, 284), .Size = New Size(100, 26), .TabIndex = 75, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.OutButton7 = New Button() With {.Name = "OutButton7", .Location = New Point(200, 248), .Size = New Size(100, 26), .TabIndex = 76, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.ReadOnly9 = New CheckBox() With {.Name = "ReadOnly9", .Location = New Point(316, 322), .Size = New Size(110, 22), .TabIndex = 77, .Text = "Read Only"}
        Me.EventText9 = New TextBox() With {.Name = "EventText9", .Location = New Point(12, 322), .Size = New Size(180, 22), .TabIndex = 78, .Text = "Event 9 Output"}
        Me.OutButton9 = New Button() With {.Name = "OutButton9", .Location = New Point(200, 320), .Size = New Size(100, 26), .TabIndex = 79, .Text = "Used", .UseVisualStyleBackColor = True}
        Me.AlarmPage = New TabPage() With {.Name = "AlarmPage", .Location = New Point(4, 25), .Size = New Size(786, 385), .TabIndex = 80, .Text = "Alarms", .UseVisualStyleBackColor = True}
        Me.Info2Lbl = New Label() With {.Name = "Info2Lbl", .Location = New Point(150, 10), .Size = New Size(240, 20), .TabIndex = 81, .Text = "Alarm Name"}
        Me.AlmTxBx8 = New TextBox() With {.Name = "AlmTxBx8", .Location = New Point(150, 286), .Size = New Size(240, 22), .TabIndex = 82, .Text = "Alarm 8"}
        Me.AlmTxBx7 = New TextBox() With {.Name = "AlmTxBx7", .Location = New Point(150, 250), .Size = New Size(240, 22), .TabIndex = 83, .Text = "Alarm 7"}
        Me.AlmTxBx6 = New TextBox() With {.Name = "AlmTxBx6", .Location = New Point(150, 214), .Size = New Size(240, 22), .TabIndex = 84, .Text = "Alarm 6"}
        Me.AlmTxBx5 = New TextBox() With {.Name = "AlmTxBx5", .Location = New Point(150, 178), .Size = New Size(240, 22), .TabIndex = 85, .Text = "Alarm 5"}
        Me.AlmTxBx4 = New TextBox() With {.Name = "AlmTxBx4", .Location = New Point(150, 142), .Size = New Size(240, 22), .TabIndex = 86, .Text = "Alarm 4"}
        Me.AlmTxBx3 = New TextBox() With {.Name = "AlmTxBx3", .Location = New Point(150, 106), .Size = New Size(240, 22), .TabIndex = 87, .Text = "Alarm 3"}
        Me.AlmTxBx2 = New TextBox() With {.Name = "AlmTxBx2", .Location = New Point(150, 70), .Size = New Size(240, 22), .TabIndex = 88, .Text = "Alarm 2"}
        Me.AlmTxBx1 = New TextBox() With {.Name = "AlmTxBx1", .Location = New Point(150, 34), .Size = New Size(240, 22), .TabIndex = 89, .Text = "Alarm 1"}
        Me.TitleLbl = New Label() With {.Name = "TitleLbl", .Location = New Point(12, 10), .Size = New Size(120, 20), .TabIndex = 90, .Text = "Alarm Used"}
        Me.AlmCkBx8 = New CheckBox() With {.Name = "AlmCkBx8", .Location = New Point(12, 286), .Size = New Size(120, 22), .TabIndex = 91, .Text = "Alarm 8"}
        Me.AlmCkBx7 = New CheckBox() With {.Name = "AlmCkBx7", .Location = New Point(12, 250), .Size = New Size(120, 22), .TabIndex = 92, .Text = "Alarm 7"}
        Me.AlmCkBx6 = New CheckBox() With {.Name = "AlmCkBx6", .Location = New Point(12, 214), .Size = New Size(120, 22), .TabIndex = 93, .Text = "Alarm 6"}
        Me.AlmCkBx5 = New CheckBox() With {.Name = "AlmCkBx5", .Location = New Point(12, 178), .Size = New Size(120, 22), .TabIndex = 94, .Text = "Alarm 5"}
        Me.AlmCkBx4 = New CheckBox() With {.Name = "AlmCkBx4", .Location = New Point(12, 142), .Size = New Size(120, 22), .TabIndex = 95, .Text = "Alarm 4"}
        Me.AlmCkBx3 = New CheckBox() With {.Name = "AlmCkBx3", .Location = New Point(12, 106), .Size = New Size(120, 22), .TabIndex = 96, .Text = "Alarm 3"}
        Me.AlmCkBx2 = New CheckBox() With {.Name = "AlmCkBx2", .Location = New Point(12, 70), .Size = New Size(120, 22), .TabIndex = 97, .Text = "Alarm 2"}
        Me.AlmCkBx1 = New CheckBox() With {.Name = "AlmCkBx1", .Location = New Point(12, 34), .Size = New Size(120, 22), .TabIndex = 98, .Text = "Alarm 1"}
        Me.CntrlUnitLbl3 = New Label() With {.Name = "CntrlUnitLbl3", .Location = New Point(384, 154), .Size = New Size(80, 20), .TabIndex = 99, .Text = Chr(176) & "F"}
        Me.CntrlUnitLbl2 = New Label() With {.Name = "CntrlUnitLbl2", .Location = New Point(384, 118), .Size = New Size(80, 20), .TabIndex = 100, .Text = Chr(176) & "F"}
        Me.CntrlUnitLbl1 = New Label() With {.Name = "CntrlUnitLbl1", .Location = New Point(384, 82), .Size = New Size(80, 20), .TabIndex = 101, .Text = Chr(176) & "F"}
        Me.SuspendLayout()
        Me.AlarmTab.TabPages.AddRange(New TabPage() {Me.Comms, Me.ConfigPage, Me.EventsPage, Me.AlarmPage})
        Me.Comms.Controls.AddRange(New System.Windows.Forms.Control() {Me.IpInfoLbl, Me.ComLbl, Me.SerialBtn, Me.IPNoteLblF, Me.InfoLbl1, Me.IPLabelGrpBx, Me.IPLbl6F, Me.IPLbl5F, Me.IPLbl4F, Me.IPLbl3F, Me.IPLbl2F, Me.IPLbl1F, Me.F4TInfoLbl, Me.ConnectLbl, Me.OrLbl, Me.ThumbsUpPxBx, Me.ModbusRTUCkBx, Me.CommsTitle, Me.BaudRateCmboBx, Me.SerialTitleLbl, Me.PCComLbl, Me.PortCmboBx, Me.BaudRateLbl, Me.NetworkAddrBtn, Me.NetworkAddr, Me.InfoLbl, Me.IPaddressBtn, Me.IPLabel0, Me.IPLabel})
        Me.ConfigPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.AnalogSclLbl, Me.InputScaleCmBx, Me.Label6, Me.LoopLbl1, Me.LoopLbl2, Me.LoopLbl3, Me.CLPNamesLbl, Me.CntrlTxBx3, Me.CntrlTxBx2, Me.CntrlTxBx1, Me.ControlLbl, Me.LimitCkBx, Me.CtrlTypeCmBx, Me.CntrlUnitLbl3, Me.CntrlUnitLbl2, Me.CntrlUnitLbl1})
        Me.EventsPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label5, Me.ReadOnly6, Me.ReadOnly5, Me.ReadOnly4, Me.ReadOnly3, Me.ReadOnly2, Me.ReadOnly1, Me.EventText6, Me.EventText5, Me.EventText4, Me.EventText3, Me.EventText2, Me.EventText1, Me.OutButton6, Me.OutButton5, Me.OutButton4, Me.OutButton3, Me.OutButton2, Me.Label8, Me.OutButton1, Me.ReadOnly8, Me.ReadOnly7, Me.EventText8, Me.EventText7, Me.OutButton8, Me.OutButton7, Me.ReadOnly9, Me.EventText9, Me.OutButton9})
        Me.AlarmPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.Info2Lbl, Me.AlmTxBx8, Me.AlmTxBx7, Me.AlmTxBx6, Me.AlmTxBx5, Me.AlmTxBx4, Me.AlmTxBx3, Me.AlmTxBx2, Me.AlmTxBx1, Me.TitleLbl, Me.AlmCkBx8, Me.AlmCkBx7, Me.AlmCkBx6, Me.AlmCkBx5, Me.AlmCkBx4, Me.AlmCkBx3, Me.AlmCkBx2, Me.AlmCkBx1})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.EditLbl, Me.NameTxtBx, Me.F4TNamelbl, Me.ExitButton, Me.IPAddrLbl, Me.AlarmTab})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(810, 470)
        Me.Name = "MCT4Setup"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "MCT4 Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
