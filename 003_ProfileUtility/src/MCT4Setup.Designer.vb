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
        Me.EditLbl = New System.Windows.Forms.Label()
        Me.NameTxtBx = New System.Windows.Forms.TextBox()
        Me.F4TNamelbl = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.IPAddrLbl = New System.Windows.Forms.Label()
        Me.AlarmTab = New System.Windows.Forms.TabControl()
        Me.Comms = New System.Windows.Forms.TabPage()
        Me.ComLbl = New System.Windows.Forms.Label()
        Me.SerialBtn = New System.Windows.Forms.Button()
        Me.IPNoteLblF = New System.Windows.Forms.Label()
        Me.InfoLbl1 = New System.Windows.Forms.Label()
        Me.IPLabelGrpBx = New System.Windows.Forms.GroupBox()
        Me.IPLbl6F = New System.Windows.Forms.Label()
        Me.IPLbl5F = New System.Windows.Forms.Label()
        Me.IPLbl4F = New System.Windows.Forms.Label()
        Me.IPLbl3F = New System.Windows.Forms.Label()
        Me.IPLbl2F = New System.Windows.Forms.Label()
        Me.IPLbl1F = New System.Windows.Forms.Label()
        Me.F4TInfoLbl = New System.Windows.Forms.Label()
        Me.ConnectLbl = New System.Windows.Forms.Label()
        Me.OrLbl = New System.Windows.Forms.Label()
        Me.ThumbsUpPxBx = New System.Windows.Forms.PictureBox()
        Me.IpInfoLbl = New System.Windows.Forms.Label()
        Me.ModbusRTUCkBx = New System.Windows.Forms.CheckBox()
        Me.CommsTitle = New System.Windows.Forms.Label()
        Me.BaudRateCmboBx = New System.Windows.Forms.ComboBox()
        Me.SerialTitleLbl = New System.Windows.Forms.Label()
        Me.PCComLbl = New System.Windows.Forms.Label()
        Me.PortCmboBx = New System.Windows.Forms.ComboBox()
        Me.BaudRateLbl = New System.Windows.Forms.Label()
        Me.NetworkAddrBtn = New System.Windows.Forms.Button()
        Me.NetworkAddr = New System.Windows.Forms.Label()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.IPaddressBtn = New System.Windows.Forms.Button()
        Me.IPLabel0 = New System.Windows.Forms.Label()
        Me.IPLabel = New System.Windows.Forms.Label()
        Me.ConfigPage = New System.Windows.Forms.TabPage()
        Me.AnalogSclLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LoopLbl1 = New System.Windows.Forms.Label()
        Me.LoopLbl2 = New System.Windows.Forms.Label()
        Me.LoopLbl3 = New System.Windows.Forms.Label()
        Me.CLPNamesLbl = New System.Windows.Forms.Label()
        Me.CntrlTxBx3 = New System.Windows.Forms.TextBox()
        Me.CntrlTxBx2 = New System.Windows.Forms.TextBox()
        Me.CntrlTxBx1 = New System.Windows.Forms.TextBox()
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ReadOnly6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly5 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly4 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly3 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.OutButton6 = New System.Windows.Forms.Button()
        Me.OutButton5 = New System.Windows.Forms.Button()
        Me.OutButton4 = New System.Windows.Forms.Button()
        Me.OutButton3 = New System.Windows.Forms.Button()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.ControlLbl = New System.Windows.Forms.Label()
        Me.LimitCkBx = New System.Windows.Forms.CheckBox()
        Me.CtrlTypeCmBx = New System.Windows.Forms.ComboBox()
        Me.ReadOnly8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly7 = New System.Windows.Forms.CheckBox()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.OutButton8 = New System.Windows.Forms.Button()
        Me.OutButton7 = New System.Windows.Forms.Button()
        Me.ReadOnly9 = New System.Windows.Forms.CheckBox()
        Me.EventText9 = New System.Windows.Forms.TextBox()
        Me.OutButton9 = New System.Windows.Forms.Button()
        Me.AlarmPage = New System.Windows.Forms.TabPage()
        Me.Info2Lbl = New System.Windows.Forms.Label()
        Me.AlmTxBx8 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx7 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx6 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx5 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx4 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx3 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx2 = New System.Windows.Forms.TextBox()
        Me.AlmTxBx1 = New System.Windows.Forms.TextBox()
        Me.TitleLbl = New System.Windows.Forms.Label()
        Me.AlmCkBx8 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx7 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx6 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx5 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx4 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx3 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx2 = New System.Windows.Forms.CheckBox()
        Me.AlmCkBx1 = New System.Windows.Forms.CheckBox()
        Me.CntrlUnitLbl3 = New System.Windows.Forms.Label()
        Me.CntrlUnitLbl2 = New System.Windows.Forms.Label()
        Me.CntrlUnitLbl1 = New System.Windows.Forms.Label()
        Me.AlarmTab.SuspendLayout()
        Me.Comms.SuspendLayout()
        Me.IPLabelGrpBx.SuspendLayout()
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigPage.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.AlarmPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'EditLbl
        '
        Me.EditLbl.Location = New System.Drawing.Point(272, 14)
        Me.EditLbl.Name = "EditLbl"
        Me.EditLbl.Size = New System.Drawing.Size(190, 20)
        Me.EditLbl.TabIndex = 0
        Me.EditLbl.Text = "Edit Name If Desired!"
        '
        'NameTxtBx
        '
        Me.NameTxtBx.Location = New System.Drawing.Point(94, 11)
        Me.NameTxtBx.Name = "NameTxtBx"
        Me.NameTxtBx.Size = New System.Drawing.Size(170, 22)
        Me.NameTxtBx.TabIndex = 1
        '
        'F4TNamelbl
        '
        Me.F4TNamelbl.Location = New System.Drawing.Point(8, 14)
        Me.F4TNamelbl.Name = "F4TNamelbl"
        Me.F4TNamelbl.Size = New System.Drawing.Size(84, 20)
        Me.F4TNamelbl.TabIndex = 2
        Me.F4TNamelbl.Text = "MCT4 Name:"
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(700, 6)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(100, 34)
        Me.ExitButton.TabIndex = 3
        Me.ExitButton.Text = "Save && Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'IPAddrLbl
        '
        Me.IPAddrLbl.Location = New System.Drawing.Point(470, 14)
        Me.IPAddrLbl.Name = "IPAddrLbl"
        Me.IPAddrLbl.Size = New System.Drawing.Size(220, 20)
        Me.IPAddrLbl.TabIndex = 4
        Me.IPAddrLbl.Text = "IP Address: xxx.xxx.xxx.xxx"
        '
        'AlarmTab
        '
        Me.AlarmTab.Controls.Add(Me.Comms)
        Me.AlarmTab.Controls.Add(Me.ConfigPage)
        Me.AlarmTab.Controls.Add(Me.EventsPage)
        Me.AlarmTab.Controls.Add(Me.AlarmPage)
        Me.AlarmTab.Location = New System.Drawing.Point(8, 48)
        Me.AlarmTab.Name = "AlarmTab"
        Me.AlarmTab.Size = New System.Drawing.Size(794, 414)
        Me.AlarmTab.TabIndex = 5
        '
        'Comms
        '
        Me.Comms.Controls.Add(Me.IpInfoLbl)
        Me.Comms.Controls.Add(Me.ComLbl)
        Me.Comms.Controls.Add(Me.SerialBtn)
        Me.Comms.Controls.Add(Me.IPNoteLblF)
        Me.Comms.Controls.Add(Me.InfoLbl1)
        Me.Comms.Controls.Add(Me.IPLabelGrpBx)
        Me.Comms.Controls.Add(Me.IPLbl6F)
        Me.Comms.Controls.Add(Me.IPLbl5F)
        Me.Comms.Controls.Add(Me.IPLbl4F)
        Me.Comms.Controls.Add(Me.IPLbl3F)
        Me.Comms.Controls.Add(Me.IPLbl2F)
        Me.Comms.Controls.Add(Me.IPLbl1F)
        Me.Comms.Controls.Add(Me.F4TInfoLbl)
        Me.Comms.Controls.Add(Me.ConnectLbl)
        Me.Comms.Controls.Add(Me.OrLbl)
        Me.Comms.Controls.Add(Me.ThumbsUpPxBx)
        Me.Comms.Controls.Add(Me.ModbusRTUCkBx)
        Me.Comms.Controls.Add(Me.CommsTitle)
        Me.Comms.Controls.Add(Me.BaudRateCmboBx)
        Me.Comms.Controls.Add(Me.SerialTitleLbl)
        Me.Comms.Controls.Add(Me.PCComLbl)
        Me.Comms.Controls.Add(Me.PortCmboBx)
        Me.Comms.Controls.Add(Me.BaudRateLbl)
        Me.Comms.Controls.Add(Me.NetworkAddrBtn)
        Me.Comms.Controls.Add(Me.NetworkAddr)
        Me.Comms.Controls.Add(Me.InfoLbl)
        Me.Comms.Controls.Add(Me.IPaddressBtn)
        Me.Comms.Controls.Add(Me.IPLabel0)
        Me.Comms.Controls.Add(Me.IPLabel)
        Me.Comms.Location = New System.Drawing.Point(4, 25)
        Me.Comms.Name = "Comms"
        Me.Comms.Size = New System.Drawing.Size(786, 385)
        Me.Comms.TabIndex = 6
        Me.Comms.Text = "Communications"
        Me.Comms.UseVisualStyleBackColor = True
        '
        'ComLbl
        '
        Me.ComLbl.Location = New System.Drawing.Point(600, 10)
        Me.ComLbl.Name = "ComLbl"
        Me.ComLbl.Size = New System.Drawing.Size(80, 20)
        Me.ComLbl.TabIndex = 7
        Me.ComLbl.Text = "Connection:"
        '
        'SerialBtn
        '
        Me.SerialBtn.Location = New System.Drawing.Point(640, 44)
        Me.SerialBtn.Name = "SerialBtn"
        Me.SerialBtn.Size = New System.Drawing.Size(130, 34)
        Me.SerialBtn.TabIndex = 8
        Me.SerialBtn.Text = "Open Serial Port"
        Me.SerialBtn.UseVisualStyleBackColor = True
        '
        'IPNoteLblF
        '
        Me.IPNoteLblF.Location = New System.Drawing.Point(8, 8)
        Me.IPNoteLblF.Name = "IPNoteLblF"
        Me.IPNoteLblF.Size = New System.Drawing.Size(180, 64)
        Me.IPNoteLblF.TabIndex = 9
        Me.IPNoteLblF.Text = "List of Network" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Addresses" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From Network Adapters" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Installed on this PC"
        '
        'InfoLbl1
        '
        Me.InfoLbl1.Location = New System.Drawing.Point(250, 228)
        Me.InfoLbl1.Name = "InfoLbl1"
        Me.InfoLbl1.Size = New System.Drawing.Size(380, 20)
        Me.InfoLbl1.TabIndex = 10
        Me.InfoLbl1.Text = "The other tabs appear once the port is opened."
        '
        'IPLabelGrpBx
        '
        Me.IPLabelGrpBx.Location = New System.Drawing.Point(8, 74)
        Me.IPLabelGrpBx.Name = "IPLabelGrpBx"
        Me.IPLabelGrpBx.Size = New System.Drawing.Size(133, 172)
        Me.IPLabelGrpBx.TabIndex = 11
        Me.IPLabelGrpBx.Text = "PC IP Addresses"
        '
        'IPLbl6F
        '
        Me.IPLbl6F.Location = New System.Drawing.Point(16, 214)
        Me.IPLbl6F.Name = "IPLbl6F"
        Me.IPLbl6F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl6F.TabIndex = 12
        Me.IPLbl6F.Text = "IP Address 6"
        '
        'IPLbl5F
        '
        Me.IPLbl5F.Location = New System.Drawing.Point(16, 190)
        Me.IPLbl5F.Name = "IPLbl5F"
        Me.IPLbl5F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl5F.TabIndex = 13
        Me.IPLbl5F.Text = "IP Address 5"
        '
        'IPLbl4F
        '
        Me.IPLbl4F.Location = New System.Drawing.Point(16, 166)
        Me.IPLbl4F.Name = "IPLbl4F"
        Me.IPLbl4F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl4F.TabIndex = 14
        Me.IPLbl4F.Text = "IP Address 4"
        '
        'IPLbl3F
        '
        Me.IPLbl3F.Location = New System.Drawing.Point(16, 142)
        Me.IPLbl3F.Name = "IPLbl3F"
        Me.IPLbl3F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl3F.TabIndex = 15
        Me.IPLbl3F.Text = "IP Address 3"
        '
        'IPLbl2F
        '
        Me.IPLbl2F.Location = New System.Drawing.Point(16, 118)
        Me.IPLbl2F.Name = "IPLbl2F"
        Me.IPLbl2F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl2F.TabIndex = 16
        Me.IPLbl2F.Text = "IP Address 2"
        '
        'IPLbl1F
        '
        Me.IPLbl1F.Location = New System.Drawing.Point(16, 94)
        Me.IPLbl1F.Name = "IPLbl1F"
        Me.IPLbl1F.Size = New System.Drawing.Size(117, 20)
        Me.IPLbl1F.TabIndex = 17
        Me.IPLbl1F.Text = "IP Address 1"
        '
        'F4TInfoLbl
        '
        Me.F4TInfoLbl.Location = New System.Drawing.Point(250, 140)
        Me.F4TInfoLbl.Name = "F4TInfoLbl"
        Me.F4TInfoLbl.Size = New System.Drawing.Size(380, 80)
        Me.F4TInfoLbl.TabIndex = 18
        Me.F4TInfoLbl.Text = "Enter the MCT4 IP address with the ""Enter MCT4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address"" button. When the Ethernet Port" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "is opened, the Configuration, Event Outputs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Alarms tabs appear."
        '
        'ConnectLbl
        '
        Me.ConnectLbl.Location = New System.Drawing.Point(600, 200)
        Me.ConnectLbl.Name = "ConnectLbl"
        Me.ConnectLbl.Size = New System.Drawing.Size(180, 70)
        Me.ConnectLbl.TabIndex = 19
        Me.ConnectLbl.Text = "Ethernet Port" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Opened!"
        '
        'OrLbl
        '
        Me.OrLbl.Location = New System.Drawing.Point(452, 58)
        Me.OrLbl.Name = "OrLbl"
        Me.OrLbl.Size = New System.Drawing.Size(36, 24)
        Me.OrLbl.TabIndex = 20
        Me.OrLbl.Text = "Or"
        '
        'ThumbsUpPxBx
        '
        Me.ThumbsUpPxBx.Location = New System.Drawing.Point(640, 120)
        Me.ThumbsUpPxBx.Name = "ThumbsUpPxBx"
        Me.ThumbsUpPxBx.Size = New System.Drawing.Size(64, 64)
        Me.ThumbsUpPxBx.TabIndex = 21
        '
        'IpInfoLbl
        '
        Me.IpInfoLbl.Location = New System.Drawing.Point(8, 252)
        Me.IpInfoLbl.Name = "IpInfoLbl"
        Me.IpInfoLbl.Size = New System.Drawing.Size(236, 80)
        Me.IpInfoLbl.TabIndex = 22
        Me.IpInfoLbl.Text = "Important: Make sure that" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "one of the IP Addresses in" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the Box above is ""Green"" which" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "means it is on the same subnet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as the MCT4 IP Address."
        '
        'ModbusRTUCkBx
        '
        Me.ModbusRTUCkBx.Location = New System.Drawing.Point(680, 8)
        Me.ModbusRTUCkBx.Name = "ModbusRTUCkBx"
        Me.ModbusRTUCkBx.Size = New System.Drawing.Size(100, 22)
        Me.ModbusRTUCkBx.TabIndex = 23
        Me.ModbusRTUCkBx.Text = "Modbus RTU"
        '
        'CommsTitle
        '
        Me.CommsTitle.Location = New System.Drawing.Point(250, 8)
        Me.CommsTitle.Name = "CommsTitle"
        Me.CommsTitle.Size = New System.Drawing.Size(340, 24)
        Me.CommsTitle.TabIndex = 24
        Me.CommsTitle.Text = "Configure Ethernet Communications"
        '
        'BaudRateCmboBx
        '
        Me.BaudRateCmboBx.Items.AddRange(New Object() {"38400", "19200", "9600"})
        Me.BaudRateCmboBx.Location = New System.Drawing.Point(352, 99)
        Me.BaudRateCmboBx.Name = "BaudRateCmboBx"
        Me.BaudRateCmboBx.Size = New System.Drawing.Size(110, 24)
        Me.BaudRateCmboBx.TabIndex = 25
        '
        'SerialTitleLbl
        '
        Me.SerialTitleLbl.Location = New System.Drawing.Point(250, 44)
        Me.SerialTitleLbl.Name = "SerialTitleLbl"
        Me.SerialTitleLbl.Size = New System.Drawing.Size(300, 20)
        Me.SerialTitleLbl.TabIndex = 26
        Me.SerialTitleLbl.Text = "Serial Port Settings"
        '
        'PCComLbl
        '
        Me.PCComLbl.Location = New System.Drawing.Point(250, 72)
        Me.PCComLbl.Name = "PCComLbl"
        Me.PCComLbl.Size = New System.Drawing.Size(100, 20)
        Me.PCComLbl.TabIndex = 27
        Me.PCComLbl.Text = "PC Com Port:"
        '
        'PortCmboBx
        '
        Me.PortCmboBx.Location = New System.Drawing.Point(352, 69)
        Me.PortCmboBx.Name = "PortCmboBx"
        Me.PortCmboBx.Size = New System.Drawing.Size(110, 24)
        Me.PortCmboBx.TabIndex = 28
        '
        'BaudRateLbl
        '
        Me.BaudRateLbl.Location = New System.Drawing.Point(250, 102)
        Me.BaudRateLbl.Name = "BaudRateLbl"
        Me.BaudRateLbl.Size = New System.Drawing.Size(100, 20)
        Me.BaudRateLbl.TabIndex = 29
        Me.BaudRateLbl.Text = "Baud Rate:"
        '
        'NetworkAddrBtn
        '
        Me.NetworkAddrBtn.Location = New System.Drawing.Point(250, 132)
        Me.NetworkAddrBtn.Name = "NetworkAddrBtn"
        Me.NetworkAddrBtn.Size = New System.Drawing.Size(140, 30)
        Me.NetworkAddrBtn.TabIndex = 30
        Me.NetworkAddrBtn.Text = "Modbus Address"
        Me.NetworkAddrBtn.UseVisualStyleBackColor = True
        '
        'NetworkAddr
        '
        Me.NetworkAddr.Location = New System.Drawing.Point(396, 138)
        Me.NetworkAddr.Name = "NetworkAddr"
        Me.NetworkAddr.Size = New System.Drawing.Size(80, 20)
        Me.NetworkAddr.TabIndex = 31
        Me.NetworkAddr.Text = ""
        '
        'InfoLbl
        '
        Me.InfoLbl.Location = New System.Drawing.Point(250, 112)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(380, 20)
        Me.InfoLbl.TabIndex = 32
        Me.InfoLbl.Text = "*Enter the IP address set on the MCT4."
        '
        'IPaddressBtn
        '
        Me.IPaddressBtn.Location = New System.Drawing.Point(496, 44)
        Me.IPaddressBtn.Name = "IPaddressBtn"
        Me.IPaddressBtn.Size = New System.Drawing.Size(120, 60)
        Me.IPaddressBtn.TabIndex = 33
        Me.IPaddressBtn.Text = "Enter MCT4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address"
        Me.IPaddressBtn.UseVisualStyleBackColor = True
        '
        'IPLabel0
        '
        Me.IPLabel0.Location = New System.Drawing.Point(250, 44)
        Me.IPLabel0.Name = "IPLabel0"
        Me.IPLabel0.Size = New System.Drawing.Size(190, 34)
        Me.IPLabel0.TabIndex = 34
        Me.IPLabel0.Text = "Current MCT4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address to Add:"
        '
        'IPLabel
        '
        Me.IPLabel.Location = New System.Drawing.Point(250, 80)
        Me.IPLabel.Name = "IPLabel"
        Me.IPLabel.Size = New System.Drawing.Size(190, 24)
        Me.IPLabel.TabIndex = 35
        Me.IPLabel.Text = "xxx.xxx.xxx.xxx"
        '
        'ConfigPage
        '
        Me.ConfigPage.Controls.Add(Me.AnalogSclLbl)
        Me.ConfigPage.Controls.Add(Me.InputScaleCmBx)
        Me.ConfigPage.Controls.Add(Me.Label6)
        Me.ConfigPage.Controls.Add(Me.LoopLbl1)
        Me.ConfigPage.Controls.Add(Me.LoopLbl2)
        Me.ConfigPage.Controls.Add(Me.LoopLbl3)
        Me.ConfigPage.Controls.Add(Me.CLPNamesLbl)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx3)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx2)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx1)
        Me.ConfigPage.Controls.Add(Me.ControlLbl)
        Me.ConfigPage.Controls.Add(Me.LimitCkBx)
        Me.ConfigPage.Controls.Add(Me.CtrlTypeCmBx)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl3)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl2)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl1)
        Me.ConfigPage.Location = New System.Drawing.Point(4, 25)
        Me.ConfigPage.Name = "ConfigPage"
        Me.ConfigPage.Size = New System.Drawing.Size(786, 385)
        Me.ConfigPage.TabIndex = 36
        Me.ConfigPage.Text = "Configuration"
        Me.ConfigPage.UseVisualStyleBackColor = True
        '
        'AnalogSclLbl
        '
        Me.AnalogSclLbl.Location = New System.Drawing.Point(12, 200)
        Me.AnalogSclLbl.Name = "AnalogSclLbl"
        Me.AnalogSclLbl.Size = New System.Drawing.Size(150, 20)
        Me.AnalogSclLbl.TabIndex = 37
        Me.AnalogSclLbl.Text = "Input Scale"
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(170, 196)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(140, 24)
        Me.InputScaleCmBx.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(384, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Units"
        '
        'LoopLbl1
        '
        Me.LoopLbl1.Location = New System.Drawing.Point(12, 82)
        Me.LoopLbl1.Name = "LoopLbl1"
        Me.LoopLbl1.Size = New System.Drawing.Size(150, 20)
        Me.LoopLbl1.TabIndex = 40
        Me.LoopLbl1.Text = "Control Loop 1"
        '
        'LoopLbl2
        '
        Me.LoopLbl2.Location = New System.Drawing.Point(12, 118)
        Me.LoopLbl2.Name = "LoopLbl2"
        Me.LoopLbl2.Size = New System.Drawing.Size(150, 20)
        Me.LoopLbl2.TabIndex = 41
        Me.LoopLbl2.Text = "Control Loop 2"
        '
        'LoopLbl3
        '
        Me.LoopLbl3.Location = New System.Drawing.Point(12, 154)
        Me.LoopLbl3.Name = "LoopLbl3"
        Me.LoopLbl3.Size = New System.Drawing.Size(150, 20)
        Me.LoopLbl3.TabIndex = 42
        Me.LoopLbl3.Text = "Control Loop 3"
        '
        'CLPNamesLbl
        '
        Me.CLPNamesLbl.Location = New System.Drawing.Point(170, 56)
        Me.CLPNamesLbl.Name = "CLPNamesLbl"
        Me.CLPNamesLbl.Size = New System.Drawing.Size(200, 20)
        Me.CLPNamesLbl.TabIndex = 43
        Me.CLPNamesLbl.Text = "Loop Names"
        '
        'CntrlTxBx3
        '
        Me.CntrlTxBx3.Location = New System.Drawing.Point(170, 151)
        Me.CntrlTxBx3.Name = "CntrlTxBx3"
        Me.CntrlTxBx3.Size = New System.Drawing.Size(200, 22)
        Me.CntrlTxBx3.TabIndex = 44
        Me.CntrlTxBx3.Text = "Loop 3"
        '
        'CntrlTxBx2
        '
        Me.CntrlTxBx2.Location = New System.Drawing.Point(170, 115)
        Me.CntrlTxBx2.Name = "CntrlTxBx2"
        Me.CntrlTxBx2.Size = New System.Drawing.Size(200, 22)
        Me.CntrlTxBx2.TabIndex = 45
        Me.CntrlTxBx2.Text = "Loop 2"
        '
        'CntrlTxBx1
        '
        Me.CntrlTxBx1.Location = New System.Drawing.Point(170, 79)
        Me.CntrlTxBx1.Name = "CntrlTxBx1"
        Me.CntrlTxBx1.Size = New System.Drawing.Size(200, 22)
        Me.CntrlTxBx1.TabIndex = 46
        Me.CntrlTxBx1.Text = "Loop 1"
        '
        'EventsPage
        '
        Me.EventsPage.Controls.Add(Me.Label5)
        Me.EventsPage.Controls.Add(Me.ReadOnly6)
        Me.EventsPage.Controls.Add(Me.ReadOnly5)
        Me.EventsPage.Controls.Add(Me.ReadOnly4)
        Me.EventsPage.Controls.Add(Me.ReadOnly3)
        Me.EventsPage.Controls.Add(Me.ReadOnly2)
        Me.EventsPage.Controls.Add(Me.ReadOnly1)
        Me.EventsPage.Controls.Add(Me.EventText6)
        Me.EventsPage.Controls.Add(Me.EventText5)
        Me.EventsPage.Controls.Add(Me.EventText4)
        Me.EventsPage.Controls.Add(Me.EventText3)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.OutButton6)
        Me.EventsPage.Controls.Add(Me.OutButton5)
        Me.EventsPage.Controls.Add(Me.OutButton4)
        Me.EventsPage.Controls.Add(Me.OutButton3)
        Me.EventsPage.Controls.Add(Me.OutButton2)
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Controls.Add(Me.ReadOnly8)
        Me.EventsPage.Controls.Add(Me.ReadOnly7)
        Me.EventsPage.Controls.Add(Me.EventText8)
        Me.EventsPage.Controls.Add(Me.EventText7)
        Me.EventsPage.Controls.Add(Me.OutButton8)
        Me.EventsPage.Controls.Add(Me.OutButton7)
        Me.EventsPage.Controls.Add(Me.ReadOnly9)
        Me.EventsPage.Controls.Add(Me.EventText9)
        Me.EventsPage.Controls.Add(Me.OutButton9)
        Me.EventsPage.Location = New System.Drawing.Point(4, 25)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Size = New System.Drawing.Size(786, 385)
        Me.EventsPage.TabIndex = 47
        Me.EventsPage.Text = "Event Outputs"
        Me.EventsPage.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 20)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Event Output Name"
        '
        'ReadOnly6
        '
        Me.ReadOnly6.Location = New System.Drawing.Point(316, 214)
        Me.ReadOnly6.Name = "ReadOnly6"
        Me.ReadOnly6.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly6.TabIndex = 49
        Me.ReadOnly6.Text = "Read Only"
        '
        'ReadOnly5
        '
        Me.ReadOnly5.Location = New System.Drawing.Point(316, 178)
        Me.ReadOnly5.Name = "ReadOnly5"
        Me.ReadOnly5.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly5.TabIndex = 50
        Me.ReadOnly5.Text = "Read Only"
        '
        'ReadOnly4
        '
        Me.ReadOnly4.Location = New System.Drawing.Point(316, 142)
        Me.ReadOnly4.Name = "ReadOnly4"
        Me.ReadOnly4.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly4.TabIndex = 51
        Me.ReadOnly4.Text = "Read Only"
        '
        'ReadOnly3
        '
        Me.ReadOnly3.Location = New System.Drawing.Point(316, 106)
        Me.ReadOnly3.Name = "ReadOnly3"
        Me.ReadOnly3.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly3.TabIndex = 52
        Me.ReadOnly3.Text = "Read Only"
        '
        'ReadOnly2
        '
        Me.ReadOnly2.Location = New System.Drawing.Point(316, 70)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly2.TabIndex = 53
        Me.ReadOnly2.Text = "Read Only"
        '
        'ReadOnly1
        '
        Me.ReadOnly1.Location = New System.Drawing.Point(316, 34)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly1.TabIndex = 54
        Me.ReadOnly1.Text = "Read Only"
        '
        'EventText6
        '
        Me.EventText6.Location = New System.Drawing.Point(12, 214)
        Me.EventText6.Name = "EventText6"
        Me.EventText6.Size = New System.Drawing.Size(180, 22)
        Me.EventText6.TabIndex = 55
        Me.EventText6.Text = "Event 6 Output"
        '
        'EventText5
        '
        Me.EventText5.Location = New System.Drawing.Point(12, 178)
        Me.EventText5.Name = "EventText5"
        Me.EventText5.Size = New System.Drawing.Size(180, 22)
        Me.EventText5.TabIndex = 56
        Me.EventText5.Text = "Event 5 Output"
        '
        'EventText4
        '
        Me.EventText4.Location = New System.Drawing.Point(12, 142)
        Me.EventText4.Name = "EventText4"
        Me.EventText4.Size = New System.Drawing.Size(180, 22)
        Me.EventText4.TabIndex = 57
        Me.EventText4.Text = "Event 4 Output"
        '
        'EventText3
        '
        Me.EventText3.Location = New System.Drawing.Point(12, 106)
        Me.EventText3.Name = "EventText3"
        Me.EventText3.Size = New System.Drawing.Size(180, 22)
        Me.EventText3.TabIndex = 58
        Me.EventText3.Text = "Event 3 Output"
        '
        'EventText2
        '
        Me.EventText2.Location = New System.Drawing.Point(12, 70)
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(180, 22)
        Me.EventText2.TabIndex = 59
        Me.EventText2.Text = "Event 2 Output"
        '
        'EventText1
        '
        Me.EventText1.Location = New System.Drawing.Point(12, 34)
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(180, 22)
        Me.EventText1.TabIndex = 60
        Me.EventText1.Text = "Event 1 Output"
        '
        'OutButton6
        '
        Me.OutButton6.Location = New System.Drawing.Point(200, 212)
        Me.OutButton6.Name = "OutButton6"
        Me.OutButton6.Size = New System.Drawing.Size(100, 26)
        Me.OutButton6.TabIndex = 61
        Me.OutButton6.Text = "Used"
        Me.OutButton6.UseVisualStyleBackColor = True
        '
        'OutButton5
        '
        Me.OutButton5.Location = New System.Drawing.Point(200, 176)
        Me.OutButton5.Name = "OutButton5"
        Me.OutButton5.Size = New System.Drawing.Size(100, 26)
        Me.OutButton5.TabIndex = 62
        Me.OutButton5.Text = "Used"
        Me.OutButton5.UseVisualStyleBackColor = True
        '
        'OutButton4
        '
        Me.OutButton4.Location = New System.Drawing.Point(200, 140)
        Me.OutButton4.Name = "OutButton4"
        Me.OutButton4.Size = New System.Drawing.Size(100, 26)
        Me.OutButton4.TabIndex = 63
        Me.OutButton4.Text = "Used"
        Me.OutButton4.UseVisualStyleBackColor = True
        '
        'OutButton3
        '
        Me.OutButton3.Location = New System.Drawing.Point(200, 104)
        Me.OutButton3.Name = "OutButton3"
        Me.OutButton3.Size = New System.Drawing.Size(100, 26)
        Me.OutButton3.TabIndex = 64
        Me.OutButton3.Text = "Used"
        Me.OutButton3.UseVisualStyleBackColor = True
        '
        'OutButton2
        '
        Me.OutButton2.Location = New System.Drawing.Point(200, 68)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(100, 26)
        Me.OutButton2.TabIndex = 65
        Me.OutButton2.Text = "Used"
        Me.OutButton2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(200, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 66
        Me.Label8.Text = "Used"
        '
        'OutButton1
        '
        Me.OutButton1.Location = New System.Drawing.Point(200, 32)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(100, 26)
        Me.OutButton1.TabIndex = 67
        Me.OutButton1.Text = "Used"
        Me.OutButton1.UseVisualStyleBackColor = True
        '
        'ControlLbl
        '
        Me.ControlLbl.Location = New System.Drawing.Point(12, 14)
        Me.ControlLbl.Name = "ControlLbl"
        Me.ControlLbl.Size = New System.Drawing.Size(150, 20)
        Me.ControlLbl.TabIndex = 68
        Me.ControlLbl.Text = "Controller Type"
        '
        'LimitCkBx
        '
        Me.LimitCkBx.Location = New System.Drawing.Point(420, 12)
        Me.LimitCkBx.Name = "LimitCkBx"
        Me.LimitCkBx.Size = New System.Drawing.Size(160, 22)
        Me.LimitCkBx.TabIndex = 69
        Me.LimitCkBx.Text = "Limit Control"
        '
        'CtrlTypeCmBx
        '
        Me.CtrlTypeCmBx.Items.AddRange(New Object() {"Single Loop", "Cascade", "Two Loop", "One Loop Plus Cascade", "Three Loop"})
        Me.CtrlTypeCmBx.Location = New System.Drawing.Point(170, 10)
        Me.CtrlTypeCmBx.Name = "CtrlTypeCmBx"
        Me.CtrlTypeCmBx.Size = New System.Drawing.Size(220, 24)
        Me.CtrlTypeCmBx.TabIndex = 70
        '
        'ReadOnly8
        '
        Me.ReadOnly8.Location = New System.Drawing.Point(316, 286)
        Me.ReadOnly8.Name = "ReadOnly8"
        Me.ReadOnly8.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly8.TabIndex = 71
        Me.ReadOnly8.Text = "Read Only"
        '
        'ReadOnly7
        '
        Me.ReadOnly7.Location = New System.Drawing.Point(316, 250)
        Me.ReadOnly7.Name = "ReadOnly7"
        Me.ReadOnly7.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly7.TabIndex = 72
        Me.ReadOnly7.Text = "Read Only"
        '
        'EventText8
        '
        Me.EventText8.Location = New System.Drawing.Point(12, 286)
        Me.EventText8.Name = "EventText8"
        Me.EventText8.Size = New System.Drawing.Size(180, 22)
        Me.EventText8.TabIndex = 73
        Me.EventText8.Text = "Event 8 Output"
        '
        'EventText7
        '
        Me.EventText7.Location = New System.Drawing.Point(12, 250)
        Me.EventText7.Name = "EventText7"
        Me.EventText7.Size = New System.Drawing.Size(180, 22)
        Me.EventText7.TabIndex = 74
        Me.EventText7.Text = "Event 7 Output"
        '
        'OutButton8
        '
        Me.OutButton8.Location = New System.Drawing.Point(200, 284)
        Me.OutButton8.Name = "OutButton8"
        Me.OutButton8.Size = New System.Drawing.Size(100, 26)
        Me.OutButton8.TabIndex = 75
        Me.OutButton8.Text = "Used"
        Me.OutButton8.UseVisualStyleBackColor = True
        '
        'OutButton7
        '
        Me.OutButton7.Location = New System.Drawing.Point(200, 248)
        Me.OutButton7.Name = "OutButton7"
        Me.OutButton7.Size = New System.Drawing.Size(100, 26)
        Me.OutButton7.TabIndex = 76
        Me.OutButton7.Text = "Used"
        Me.OutButton7.UseVisualStyleBackColor = True
        '
        'ReadOnly9
        '
        Me.ReadOnly9.Location = New System.Drawing.Point(316, 322)
        Me.ReadOnly9.Name = "ReadOnly9"
        Me.ReadOnly9.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly9.TabIndex = 77
        Me.ReadOnly9.Text = "Read Only"
        '
        'EventText9
        '
        Me.EventText9.Location = New System.Drawing.Point(12, 322)
        Me.EventText9.Name = "EventText9"
        Me.EventText9.Size = New System.Drawing.Size(180, 22)
        Me.EventText9.TabIndex = 78
        Me.EventText9.Text = "Event 9 Output"
        '
        'OutButton9
        '
        Me.OutButton9.Location = New System.Drawing.Point(200, 320)
        Me.OutButton9.Name = "OutButton9"
        Me.OutButton9.Size = New System.Drawing.Size(100, 26)
        Me.OutButton9.TabIndex = 79
        Me.OutButton9.Text = "Used"
        Me.OutButton9.UseVisualStyleBackColor = True
        '
        'AlarmPage
        '
        Me.AlarmPage.Controls.Add(Me.Info2Lbl)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx8)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx7)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx6)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx5)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx4)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx3)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx2)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx1)
        Me.AlarmPage.Controls.Add(Me.TitleLbl)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx8)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx7)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx6)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx5)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx4)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx3)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx2)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx1)
        Me.AlarmPage.Location = New System.Drawing.Point(4, 25)
        Me.AlarmPage.Name = "AlarmPage"
        Me.AlarmPage.Size = New System.Drawing.Size(786, 385)
        Me.AlarmPage.TabIndex = 80
        Me.AlarmPage.Text = "Alarms"
        Me.AlarmPage.UseVisualStyleBackColor = True
        '
        'Info2Lbl
        '
        Me.Info2Lbl.Location = New System.Drawing.Point(150, 10)
        Me.Info2Lbl.Name = "Info2Lbl"
        Me.Info2Lbl.Size = New System.Drawing.Size(240, 20)
        Me.Info2Lbl.TabIndex = 81
        Me.Info2Lbl.Text = "Alarm Name"
        '
        'AlmTxBx8
        '
        Me.AlmTxBx8.Location = New System.Drawing.Point(150, 286)
        Me.AlmTxBx8.Name = "AlmTxBx8"
        Me.AlmTxBx8.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx8.TabIndex = 82
        Me.AlmTxBx8.Text = "Alarm 8"
        '
        'AlmTxBx7
        '
        Me.AlmTxBx7.Location = New System.Drawing.Point(150, 250)
        Me.AlmTxBx7.Name = "AlmTxBx7"
        Me.AlmTxBx7.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx7.TabIndex = 83
        Me.AlmTxBx7.Text = "Alarm 7"
        '
        'AlmTxBx6
        '
        Me.AlmTxBx6.Location = New System.Drawing.Point(150, 214)
        Me.AlmTxBx6.Name = "AlmTxBx6"
        Me.AlmTxBx6.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx6.TabIndex = 84
        Me.AlmTxBx6.Text = "Alarm 6"
        '
        'AlmTxBx5
        '
        Me.AlmTxBx5.Location = New System.Drawing.Point(150, 178)
        Me.AlmTxBx5.Name = "AlmTxBx5"
        Me.AlmTxBx5.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx5.TabIndex = 85
        Me.AlmTxBx5.Text = "Alarm 5"
        '
        'AlmTxBx4
        '
        Me.AlmTxBx4.Location = New System.Drawing.Point(150, 142)
        Me.AlmTxBx4.Name = "AlmTxBx4"
        Me.AlmTxBx4.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx4.TabIndex = 86
        Me.AlmTxBx4.Text = "Alarm 4"
        '
        'AlmTxBx3
        '
        Me.AlmTxBx3.Location = New System.Drawing.Point(150, 106)
        Me.AlmTxBx3.Name = "AlmTxBx3"
        Me.AlmTxBx3.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx3.TabIndex = 87
        Me.AlmTxBx3.Text = "Alarm 3"
        '
        'AlmTxBx2
        '
        Me.AlmTxBx2.Location = New System.Drawing.Point(150, 70)
        Me.AlmTxBx2.Name = "AlmTxBx2"
        Me.AlmTxBx2.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx2.TabIndex = 88
        Me.AlmTxBx2.Text = "Alarm 2"
        '
        'AlmTxBx1
        '
        Me.AlmTxBx1.Location = New System.Drawing.Point(150, 34)
        Me.AlmTxBx1.Name = "AlmTxBx1"
        Me.AlmTxBx1.Size = New System.Drawing.Size(240, 22)
        Me.AlmTxBx1.TabIndex = 89
        Me.AlmTxBx1.Text = "Alarm 1"
        '
        'TitleLbl
        '
        Me.TitleLbl.Location = New System.Drawing.Point(12, 10)
        Me.TitleLbl.Name = "TitleLbl"
        Me.TitleLbl.Size = New System.Drawing.Size(120, 20)
        Me.TitleLbl.TabIndex = 90
        Me.TitleLbl.Text = "Alarm Used"
        '
        'AlmCkBx8
        '
        Me.AlmCkBx8.Location = New System.Drawing.Point(12, 286)
        Me.AlmCkBx8.Name = "AlmCkBx8"
        Me.AlmCkBx8.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx8.TabIndex = 91
        Me.AlmCkBx8.Text = "Alarm 8"
        '
        'AlmCkBx7
        '
        Me.AlmCkBx7.Location = New System.Drawing.Point(12, 250)
        Me.AlmCkBx7.Name = "AlmCkBx7"
        Me.AlmCkBx7.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx7.TabIndex = 92
        Me.AlmCkBx7.Text = "Alarm 7"
        '
        'AlmCkBx6
        '
        Me.AlmCkBx6.Location = New System.Drawing.Point(12, 214)
        Me.AlmCkBx6.Name = "AlmCkBx6"
        Me.AlmCkBx6.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx6.TabIndex = 93
        Me.AlmCkBx6.Text = "Alarm 6"
        '
        'AlmCkBx5
        '
        Me.AlmCkBx5.Location = New System.Drawing.Point(12, 178)
        Me.AlmCkBx5.Name = "AlmCkBx5"
        Me.AlmCkBx5.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx5.TabIndex = 94
        Me.AlmCkBx5.Text = "Alarm 5"
        '
        'AlmCkBx4
        '
        Me.AlmCkBx4.Location = New System.Drawing.Point(12, 142)
        Me.AlmCkBx4.Name = "AlmCkBx4"
        Me.AlmCkBx4.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx4.TabIndex = 95
        Me.AlmCkBx4.Text = "Alarm 4"
        '
        'AlmCkBx3
        '
        Me.AlmCkBx3.Location = New System.Drawing.Point(12, 106)
        Me.AlmCkBx3.Name = "AlmCkBx3"
        Me.AlmCkBx3.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx3.TabIndex = 96
        Me.AlmCkBx3.Text = "Alarm 3"
        '
        'AlmCkBx2
        '
        Me.AlmCkBx2.Location = New System.Drawing.Point(12, 70)
        Me.AlmCkBx2.Name = "AlmCkBx2"
        Me.AlmCkBx2.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx2.TabIndex = 97
        Me.AlmCkBx2.Text = "Alarm 2"
        '
        'AlmCkBx1
        '
        Me.AlmCkBx1.Location = New System.Drawing.Point(12, 34)
        Me.AlmCkBx1.Name = "AlmCkBx1"
        Me.AlmCkBx1.Size = New System.Drawing.Size(120, 22)
        Me.AlmCkBx1.TabIndex = 98
        Me.AlmCkBx1.Text = "Alarm 1"
        '
        'CntrlUnitLbl3
        '
        Me.CntrlUnitLbl3.Location = New System.Drawing.Point(384, 154)
        Me.CntrlUnitLbl3.Name = "CntrlUnitLbl3"
        Me.CntrlUnitLbl3.Size = New System.Drawing.Size(80, 20)
        Me.CntrlUnitLbl3.TabIndex = 99
        Me.CntrlUnitLbl3.Text = Chr(176) & "F"
        '
        'CntrlUnitLbl2
        '
        Me.CntrlUnitLbl2.Location = New System.Drawing.Point(384, 118)
        Me.CntrlUnitLbl2.Name = "CntrlUnitLbl2"
        Me.CntrlUnitLbl2.Size = New System.Drawing.Size(80, 20)
        Me.CntrlUnitLbl2.TabIndex = 100
        Me.CntrlUnitLbl2.Text = Chr(176) & "F"
        '
        'CntrlUnitLbl1
        '
        Me.CntrlUnitLbl1.Location = New System.Drawing.Point(384, 82)
        Me.CntrlUnitLbl1.Name = "CntrlUnitLbl1"
        Me.CntrlUnitLbl1.Size = New System.Drawing.Size(80, 20)
        Me.CntrlUnitLbl1.TabIndex = 101
        Me.CntrlUnitLbl1.Text = Chr(176) & "F"
        '
        'MCT4Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 470)
        Me.Controls.Add(Me.EditLbl)
        Me.Controls.Add(Me.NameTxtBx)
        Me.Controls.Add(Me.F4TNamelbl)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.IPAddrLbl)
        Me.Controls.Add(Me.AlarmTab)
        Me.Name = "MCT4Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MCT4 Setup"
        Me.AlarmTab.ResumeLayout(False)
        Me.Comms.ResumeLayout(False)
        Me.IPLabelGrpBx.ResumeLayout(False)
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigPage.ResumeLayout(False)
        Me.EventsPage.ResumeLayout(False)
        Me.AlarmPage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
