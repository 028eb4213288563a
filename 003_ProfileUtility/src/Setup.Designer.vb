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
        Me.IPLbl4 = New System.Windows.Forms.Label()
        Me.IPLbl5 = New System.Windows.Forms.Label()
        Me.IPLbl6 = New System.Windows.Forms.Label()
        Me.ConfigPage = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Units64 = New System.Windows.Forms.TextBox()
        Me.Units63 = New System.Windows.Forms.TextBox()
        Me.Units62 = New System.Windows.Forms.TextBox()
        Me.Units61 = New System.Windows.Forms.TextBox()
        Me.Units54 = New System.Windows.Forms.TextBox()
        Me.Units53 = New System.Windows.Forms.TextBox()
        Me.Units52 = New System.Windows.Forms.TextBox()
        Me.Units51 = New System.Windows.Forms.TextBox()
        Me.Units44 = New System.Windows.Forms.TextBox()
        Me.Units43 = New System.Windows.Forms.TextBox()
        Me.Units42 = New System.Windows.Forms.TextBox()
        Me.Units41 = New System.Windows.Forms.TextBox()
        Me.Units34 = New System.Windows.Forms.TextBox()
        Me.Units33 = New System.Windows.Forms.TextBox()
        Me.Units32 = New System.Windows.Forms.TextBox()
        Me.Units31 = New System.Windows.Forms.TextBox()
        Me.Units24 = New System.Windows.Forms.TextBox()
        Me.Units23 = New System.Windows.Forms.TextBox()
        Me.Units22 = New System.Windows.Forms.TextBox()
        Me.Units21 = New System.Windows.Forms.TextBox()
        Me.Units14 = New System.Windows.Forms.TextBox()
        Me.Units13 = New System.Windows.Forms.TextBox()
        Me.Units12 = New System.Windows.Forms.TextBox()
        Me.Units11 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx64 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx63 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx62 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx61 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx54 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx53 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx52 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx51 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx44 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx43 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx42 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx41 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx34 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx33 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx32 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx31 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx24 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx23 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx22 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx21 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx14 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx13 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx12 = New System.Windows.Forms.TextBox()
        Me.SlotTxBx11 = New System.Windows.Forms.TextBox()
        Me.SlotCkBx64 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx63 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx62 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx61 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx54 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx53 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx52 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx51 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx44 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx43 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx42 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx41 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx34 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx33 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx32 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx31 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx24 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx23 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx22 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx21 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx14 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx13 = New System.Windows.Forms.CheckBox()
        Me.SlotCkBx12 = New System.Windows.Forms.CheckBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.SlotCkBx11 = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ChamberLbl = New System.Windows.Forms.Label()
        Me.ChamberLstBx = New System.Windows.Forms.ListBox()
        Me.PVGpBx = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.PVInputLbl1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PVInputLbl2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PVInputLbl3 = New System.Windows.Forms.Label()
        Me.PVUnitsLbl4 = New System.Windows.Forms.Label()
        Me.PVInputLbl4 = New System.Windows.Forms.Label()
        Me.PVUnitsLbl3 = New System.Windows.Forms.Label()
        Me.PVSourceLbl1 = New System.Windows.Forms.Label()
        Me.PVUnitsLbl2 = New System.Windows.Forms.Label()
        Me.PVSourceLbl2 = New System.Windows.Forms.Label()
        Me.PVUnitsLbl1 = New System.Windows.Forms.Label()
        Me.PVSourceLbl3 = New System.Windows.Forms.Label()
        Me.PVSourceLbl4 = New System.Windows.Forms.Label()
        Me.SPLbl4 = New System.Windows.Forms.Label()
        Me.SPLbl3 = New System.Windows.Forms.Label()
        Me.SPLbl2 = New System.Windows.Forms.Label()
        Me.SPLbl1 = New System.Windows.Forms.Label()
        Me.ProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.LoopLbl2 = New System.Windows.Forms.Label()
        Me.LoopLbl3 = New System.Windows.Forms.Label()
        Me.LoopLbl4 = New System.Windows.Forms.Label()
        Me.CLPNamesLbl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InnerTxBx2 = New System.Windows.Forms.TextBox()
        Me.InnerTxBx1 = New System.Windows.Forms.TextBox()
        Me.LPBtn4 = New System.Windows.Forms.Button()
        Me.CntrlTxBx4 = New System.Windows.Forms.TextBox()
        Me.LPBtn3 = New System.Windows.Forms.Button()
        Me.LPBtn2 = New System.Windows.Forms.Button()
        Me.LPBtn1 = New System.Windows.Forms.Button()
        Me.F4TPartNumLbl = New System.Windows.Forms.Label()
        Me.CntrlTxBx3 = New System.Windows.Forms.TextBox()
        Me.CntrlTxBx2 = New System.Windows.Forms.TextBox()
        Me.CntrlTxBx1 = New System.Windows.Forms.TextBox()
        Me.LimitGrpBx = New System.Windows.Forms.GroupBox()
        Me.LimitTxBx2 = New System.Windows.Forms.TextBox()
        Me.LimitLbl2 = New System.Windows.Forms.Label()
        Me.LimitTxBx1 = New System.Windows.Forms.TextBox()
        Me.LimitLbl1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.InfoLbl1 = New System.Windows.Forms.Label()
        Me.IPLabelGrpBx = New System.Windows.Forms.GroupBox()
        Me.IPLbl1F = New System.Windows.Forms.Label()
        Me.IPLbl6F = New System.Windows.Forms.Label()
        Me.IPLbl5F = New System.Windows.Forms.Label()
        Me.IPLbl4F = New System.Windows.Forms.Label()
        Me.IPLbl3F = New System.Windows.Forms.Label()
        Me.IPLbl2F = New System.Windows.Forms.Label()
        Me.IPNoteLblF = New System.Windows.Forms.Label()
        Me.PVInfoLbl = New System.Windows.Forms.Label()
        Me.PV2UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.PV1UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.ProfileLbl2 = New System.Windows.Forms.Label()
        Me.ProfileLbl1 = New System.Windows.Forms.Label()
        Me.NameLbl = New System.Windows.Forms.Label()
        Me.LP3CkBx = New System.Windows.Forms.CheckBox()
        Me.LP2CkBx = New System.Windows.Forms.CheckBox()
        Me.LP1CkBx = New System.Windows.Forms.CheckBox()
        Me.LP4CkBx = New System.Windows.Forms.CheckBox()
        Me.CntrlUnitLbl2 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl1 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl4 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LoopLbl1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DigitalInTxBx4 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx3 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx2 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx1 = New System.Windows.Forms.TextBox()
        Me.PV4UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.PV3UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.ProfileLbl4 = New System.Windows.Forms.Label()
        Me.ProfileLbl3 = New System.Windows.Forms.Label()
        Me.AnalogScaleLbl = New System.Windows.Forms.Label()
        Me.AnalogScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.AnalogSclLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.SerialBtn = New System.Windows.Forms.Button()
        Me.ComLbl = New System.Windows.Forms.Label()
        Me.ReadOnlyCkBx12 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx9 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx11 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx10 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx7 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx5 = New System.Windows.Forms.CheckBox()
        Me.Var8Lbl = New System.Windows.Forms.Label()
        Me.Var8Type = New System.Windows.Forms.Button()
        Me.Var7Lbl = New System.Windows.Forms.Label()
        Me.Var7Type = New System.Windows.Forms.Button()
        Me.Var6Lbl = New System.Windows.Forms.Label()
        Me.Var6Type = New System.Windows.Forms.Button()
        Me.Var5Lbl = New System.Windows.Forms.Label()
        Me.Var5Type = New System.Windows.Forms.Button()
        Me.VarText8 = New System.Windows.Forms.TextBox()
        Me.VarText7 = New System.Windows.Forms.TextBox()
        Me.VarText6 = New System.Windows.Forms.TextBox()
        Me.VarText5 = New System.Windows.Forms.TextBox()
        Me.VarButton8 = New System.Windows.Forms.Button()
        Me.VarButton7 = New System.Windows.Forms.Button()
        Me.VarButton6 = New System.Windows.Forms.Button()
        Me.VarButton5 = New System.Windows.Forms.Button()
        Me.Var12Lbl = New System.Windows.Forms.Label()
        Me.Var12Type = New System.Windows.Forms.Button()
        Me.Var11Lbl = New System.Windows.Forms.Label()
        Me.Var11Type = New System.Windows.Forms.Button()
        Me.Var10Lbl = New System.Windows.Forms.Label()
        Me.Var10Type = New System.Windows.Forms.Button()
        Me.Var9Lbl = New System.Windows.Forms.Label()
        Me.Var9Type = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.VarText12 = New System.Windows.Forms.TextBox()
        Me.VarText11 = New System.Windows.Forms.TextBox()
        Me.VarText10 = New System.Windows.Forms.TextBox()
        Me.VarText9 = New System.Windows.Forms.TextBox()
        Me.VarButton12 = New System.Windows.Forms.Button()
        Me.VarButton11 = New System.Windows.Forms.Button()
        Me.VarButton10 = New System.Windows.Forms.Button()
        Me.VarButton9 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.NameTxtBx = New System.Windows.Forms.TextBox()
        Me.F4TNamelbl = New System.Windows.Forms.Label()
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.OutButton8 = New System.Windows.Forms.Button()
        Me.OutButton7 = New System.Windows.Forms.Button()
        Me.OutButton6 = New System.Windows.Forms.Button()
        Me.OutButton5 = New System.Windows.Forms.Button()
        Me.OutButton4 = New System.Windows.Forms.Button()
        Me.OutButton3 = New System.Windows.Forms.Button()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.AnalogInPage = New System.Windows.Forms.TabPage()
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.ReadOnly8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly7 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly5 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly4 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly3 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.F4TScanTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.IPAddrLbl = New System.Windows.Forms.Label()
        Me.EditLbl = New System.Windows.Forms.Label()
        Me.VariablesPage = New System.Windows.Forms.TabPage()
        Me.Comms = New System.Windows.Forms.TabPage()
        Me.F4TInfoLbl = New System.Windows.Forms.Label()
        Me.ScanProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IPAddressLstBx = New System.Windows.Forms.ListBox()
        Me.ConnectLbl = New System.Windows.Forms.Label()
        Me.OrLbl = New System.Windows.Forms.Label()
        Me.ThumbsUpPxBx = New System.Windows.Forms.PictureBox()
        Me.ScanLbl1 = New System.Windows.Forms.Label()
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
        Me.IPLbl1 = New System.Windows.Forms.Label()
        Me.IPlbl2 = New System.Windows.Forms.Label()
        Me.IPLbl3 = New System.Windows.Forms.Label()
        Me.ConfigPage.SuspendLayout()
        Me.PVGpBx.SuspendLayout()
        Me.LimitGrpBx.SuspendLayout()
        Me.IPLabelGrpBx.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.AnalogInPage.SuspendLayout()
        Me.SetupTab.SuspendLayout()
        Me.VariablesPage.SuspendLayout()
        Me.Comms.SuspendLayout()
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IPLbl4
        '
        Me.IPLbl4.Location = New System.Drawing.Point(8, 281)
        Me.IPLbl4.Name = "IPLbl4"
        Me.IPLbl4.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl4.TabIndex = 0
        Me.IPLbl4.Text = "IP 4"
        '
        'IPLbl5
        '
        Me.IPLbl5.Location = New System.Drawing.Point(8, 305)
        Me.IPLbl5.Name = "IPLbl5"
        Me.IPLbl5.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl5.TabIndex = 1
        Me.IPLbl5.Text = "IP 5"
        '
        'IPLbl6
        '
        Me.IPLbl6.Location = New System.Drawing.Point(8, 329)
        Me.IPLbl6.Name = "IPLbl6"
        Me.IPLbl6.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl6.TabIndex = 2
        Me.IPLbl6.Text = "IP 6"
        '
        'ConfigPage
        '
        Me.ConfigPage.Controls.Add(Me.ChamberLbl)
        Me.ConfigPage.Controls.Add(Me.ChamberLstBx)
        Me.ConfigPage.Controls.Add(Me.PVGpBx)
        Me.ConfigPage.Controls.Add(Me.SPLbl4)
        Me.ConfigPage.Controls.Add(Me.SPLbl3)
        Me.ConfigPage.Controls.Add(Me.SPLbl2)
        Me.ConfigPage.Controls.Add(Me.SPLbl1)
        Me.ConfigPage.Controls.Add(Me.ProfileCkBx)
        Me.ConfigPage.Controls.Add(Me.LoopLbl2)
        Me.ConfigPage.Controls.Add(Me.LoopLbl3)
        Me.ConfigPage.Controls.Add(Me.LoopLbl4)
        Me.ConfigPage.Controls.Add(Me.CLPNamesLbl)
        Me.ConfigPage.Controls.Add(Me.Label2)
        Me.ConfigPage.Controls.Add(Me.InnerTxBx2)
        Me.ConfigPage.Controls.Add(Me.InnerTxBx1)
        Me.ConfigPage.Controls.Add(Me.LPBtn4)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx4)
        Me.ConfigPage.Controls.Add(Me.LPBtn3)
        Me.ConfigPage.Controls.Add(Me.LPBtn2)
        Me.ConfigPage.Controls.Add(Me.LPBtn1)
        Me.ConfigPage.Controls.Add(Me.F4TPartNumLbl)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx3)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx2)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx1)
        Me.ConfigPage.Controls.Add(Me.LimitGrpBx)
        Me.ConfigPage.Controls.Add(Me.PVInfoLbl)
        Me.ConfigPage.Controls.Add(Me.PV2UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.PV1UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl2)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl1)
        Me.ConfigPage.Controls.Add(Me.NameLbl)
        Me.ConfigPage.Controls.Add(Me.LP3CkBx)
        Me.ConfigPage.Controls.Add(Me.LP2CkBx)
        Me.ConfigPage.Controls.Add(Me.LP1CkBx)
        Me.ConfigPage.Controls.Add(Me.LP4CkBx)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl2)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl1)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl4)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl3)
        Me.ConfigPage.Controls.Add(Me.Label7)
        Me.ConfigPage.Controls.Add(Me.Label6)
        Me.ConfigPage.Controls.Add(Me.LoopLbl1)
        Me.ConfigPage.Controls.Add(Me.Label4)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx4)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx3)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx2)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx1)
        Me.ConfigPage.Controls.Add(Me.PV4UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.PV3UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl4)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl3)
        Me.ConfigPage.Controls.Add(Me.AnalogSclLbl)
        Me.ConfigPage.Controls.Add(Me.InputScaleCmBx)
        Me.ConfigPage.Location = New System.Drawing.Point(4, 25)
        Me.ConfigPage.Name = "ConfigPage"
        Me.ConfigPage.Size = New System.Drawing.Size(778, 593)
        Me.ConfigPage.TabIndex = 3
        Me.ConfigPage.Text = "Configuration"
        Me.ConfigPage.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(220, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "F4T Slot #"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(114, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "Analog Input"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 6
        Me.Label17.Text = "Units"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(558, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 20)
        Me.Label26.TabIndex = 7
        Me.Label26.Text = "F4T Slot #"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(452, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 20)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Analog Input"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(346, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 20)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Units"
        '
        'Units64
        '
        Me.Units64.Location = New System.Drawing.Point(346, 354)
        Me.Units64.Name = "Units64"
        Me.Units64.Size = New System.Drawing.Size(100, 22)
        Me.Units64.TabIndex = 10
        '
        'Units63
        '
        Me.Units63.Location = New System.Drawing.Point(346, 328)
        Me.Units63.Name = "Units63"
        Me.Units63.Size = New System.Drawing.Size(100, 22)
        Me.Units63.TabIndex = 11
        '
        'Units62
        '
        Me.Units62.Location = New System.Drawing.Point(346, 302)
        Me.Units62.Name = "Units62"
        Me.Units62.Size = New System.Drawing.Size(100, 22)
        Me.Units62.TabIndex = 12
        '
        'Units61
        '
        Me.Units61.Location = New System.Drawing.Point(346, 276)
        Me.Units61.Name = "Units61"
        Me.Units61.Size = New System.Drawing.Size(100, 22)
        Me.Units61.TabIndex = 13
        '
        'Units54
        '
        Me.Units54.Location = New System.Drawing.Point(346, 250)
        Me.Units54.Name = "Units54"
        Me.Units54.Size = New System.Drawing.Size(100, 22)
        Me.Units54.TabIndex = 14
        '
        'Units53
        '
        Me.Units53.Location = New System.Drawing.Point(346, 224)
        Me.Units53.Name = "Units53"
        Me.Units53.Size = New System.Drawing.Size(100, 22)
        Me.Units53.TabIndex = 15
        '
        'Units52
        '
        Me.Units52.Location = New System.Drawing.Point(346, 198)
        Me.Units52.Name = "Units52"
        Me.Units52.Size = New System.Drawing.Size(100, 22)
        Me.Units52.TabIndex = 16
        '
        'Units51
        '
        Me.Units51.Location = New System.Drawing.Point(346, 172)
        Me.Units51.Name = "Units51"
        Me.Units51.Size = New System.Drawing.Size(100, 22)
        Me.Units51.TabIndex = 17
        '
        'Units44
        '
        Me.Units44.Location = New System.Drawing.Point(346, 146)
        Me.Units44.Name = "Units44"
        Me.Units44.Size = New System.Drawing.Size(100, 22)
        Me.Units44.TabIndex = 18
        '
        'Units43
        '
        Me.Units43.Location = New System.Drawing.Point(346, 120)
        Me.Units43.Name = "Units43"
        Me.Units43.Size = New System.Drawing.Size(100, 22)
        Me.Units43.TabIndex = 19
        '
        'Units42
        '
        Me.Units42.Location = New System.Drawing.Point(346, 94)
        Me.Units42.Name = "Units42"
        Me.Units42.Size = New System.Drawing.Size(100, 22)
        Me.Units42.TabIndex = 20
        '
        'Units41
        '
        Me.Units41.Location = New System.Drawing.Point(346, 68)
        Me.Units41.Name = "Units41"
        Me.Units41.Size = New System.Drawing.Size(100, 22)
        Me.Units41.TabIndex = 21
        '
        'Units34
        '
        Me.Units34.Location = New System.Drawing.Point(8, 354)
        Me.Units34.Name = "Units34"
        Me.Units34.Size = New System.Drawing.Size(100, 22)
        Me.Units34.TabIndex = 22
        '
        'Units33
        '
        Me.Units33.Location = New System.Drawing.Point(8, 328)
        Me.Units33.Name = "Units33"
        Me.Units33.Size = New System.Drawing.Size(100, 22)
        Me.Units33.TabIndex = 23
        '
        'Units32
        '
        Me.Units32.Location = New System.Drawing.Point(8, 302)
        Me.Units32.Name = "Units32"
        Me.Units32.Size = New System.Drawing.Size(100, 22)
        Me.Units32.TabIndex = 24
        '
        'Units31
        '
        Me.Units31.Location = New System.Drawing.Point(8, 276)
        Me.Units31.Name = "Units31"
        Me.Units31.Size = New System.Drawing.Size(100, 22)
        Me.Units31.TabIndex = 25
        '
        'Units24
        '
        Me.Units24.Location = New System.Drawing.Point(8, 250)
        Me.Units24.Name = "Units24"
        Me.Units24.Size = New System.Drawing.Size(100, 22)
        Me.Units24.TabIndex = 26
        '
        'Units23
        '
        Me.Units23.Location = New System.Drawing.Point(8, 224)
        Me.Units23.Name = "Units23"
        Me.Units23.Size = New System.Drawing.Size(100, 22)
        Me.Units23.TabIndex = 27
        '
        'Units22
        '
        Me.Units22.Location = New System.Drawing.Point(8, 198)
        Me.Units22.Name = "Units22"
        Me.Units22.Size = New System.Drawing.Size(100, 22)
        Me.Units22.TabIndex = 28
        '
        'Units21
        '
        Me.Units21.Location = New System.Drawing.Point(8, 172)
        Me.Units21.Name = "Units21"
        Me.Units21.Size = New System.Drawing.Size(100, 22)
        Me.Units21.TabIndex = 29
        '
        'Units14
        '
        Me.Units14.Location = New System.Drawing.Point(8, 146)
        Me.Units14.Name = "Units14"
        Me.Units14.Size = New System.Drawing.Size(100, 22)
        Me.Units14.TabIndex = 30
        '
        'Units13
        '
        Me.Units13.Location = New System.Drawing.Point(8, 120)
        Me.Units13.Name = "Units13"
        Me.Units13.Size = New System.Drawing.Size(100, 22)
        Me.Units13.TabIndex = 31
        '
        'Units12
        '
        Me.Units12.Location = New System.Drawing.Point(8, 94)
        Me.Units12.Name = "Units12"
        Me.Units12.Size = New System.Drawing.Size(100, 22)
        Me.Units12.TabIndex = 32
        '
        'Units11
        '
        Me.Units11.Location = New System.Drawing.Point(8, 68)
        Me.Units11.Name = "Units11"
        Me.Units11.Size = New System.Drawing.Size(100, 22)
        Me.Units11.TabIndex = 33
        '
        'SlotTxBx64
        '
        Me.SlotTxBx64.Location = New System.Drawing.Point(452, 354)
        Me.SlotTxBx64.Name = "SlotTxBx64"
        Me.SlotTxBx64.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx64.TabIndex = 34
        '
        'SlotTxBx63
        '
        Me.SlotTxBx63.Location = New System.Drawing.Point(452, 328)
        Me.SlotTxBx63.Name = "SlotTxBx63"
        Me.SlotTxBx63.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx63.TabIndex = 35
        '
        'SlotTxBx62
        '
        Me.SlotTxBx62.Location = New System.Drawing.Point(452, 302)
        Me.SlotTxBx62.Name = "SlotTxBx62"
        Me.SlotTxBx62.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx62.TabIndex = 36
        '
        'SlotTxBx61
        '
        Me.SlotTxBx61.Location = New System.Drawing.Point(452, 276)
        Me.SlotTxBx61.Name = "SlotTxBx61"
        Me.SlotTxBx61.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx61.TabIndex = 37
        '
        'SlotTxBx54
        '
        Me.SlotTxBx54.Location = New System.Drawing.Point(452, 250)
        Me.SlotTxBx54.Name = "SlotTxBx54"
        Me.SlotTxBx54.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx54.TabIndex = 38
        '
        'SlotTxBx53
        '
        Me.SlotTxBx53.Location = New System.Drawing.Point(452, 224)
        Me.SlotTxBx53.Name = "SlotTxBx53"
        Me.SlotTxBx53.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx53.TabIndex = 39
        '
        'SlotTxBx52
        '
        Me.SlotTxBx52.Location = New System.Drawing.Point(452, 198)
        Me.SlotTxBx52.Name = "SlotTxBx52"
        Me.SlotTxBx52.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx52.TabIndex = 40
        '
        'SlotTxBx51
        '
        Me.SlotTxBx51.Location = New System.Drawing.Point(452, 172)
        Me.SlotTxBx51.Name = "SlotTxBx51"
        Me.SlotTxBx51.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx51.TabIndex = 41
        '
        'SlotTxBx44
        '
        Me.SlotTxBx44.Location = New System.Drawing.Point(452, 146)
        Me.SlotTxBx44.Name = "SlotTxBx44"
        Me.SlotTxBx44.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx44.TabIndex = 42
        '
        'SlotTxBx43
        '
        Me.SlotTxBx43.Location = New System.Drawing.Point(452, 120)
        Me.SlotTxBx43.Name = "SlotTxBx43"
        Me.SlotTxBx43.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx43.TabIndex = 43
        '
        'SlotTxBx42
        '
        Me.SlotTxBx42.Location = New System.Drawing.Point(452, 94)
        Me.SlotTxBx42.Name = "SlotTxBx42"
        Me.SlotTxBx42.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx42.TabIndex = 44
        '
        'SlotTxBx41
        '
        Me.SlotTxBx41.Location = New System.Drawing.Point(452, 68)
        Me.SlotTxBx41.Name = "SlotTxBx41"
        Me.SlotTxBx41.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx41.TabIndex = 45
        '
        'SlotTxBx34
        '
        Me.SlotTxBx34.Location = New System.Drawing.Point(114, 354)
        Me.SlotTxBx34.Name = "SlotTxBx34"
        Me.SlotTxBx34.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx34.TabIndex = 46
        '
        'SlotTxBx33
        '
        Me.SlotTxBx33.Location = New System.Drawing.Point(114, 328)
        Me.SlotTxBx33.Name = "SlotTxBx33"
        Me.SlotTxBx33.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx33.TabIndex = 47
        '
        'SlotTxBx32
        '
        Me.SlotTxBx32.Location = New System.Drawing.Point(114, 302)
        Me.SlotTxBx32.Name = "SlotTxBx32"
        Me.SlotTxBx32.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx32.TabIndex = 48
        '
        'SlotTxBx31
        '
        Me.SlotTxBx31.Location = New System.Drawing.Point(114, 276)
        Me.SlotTxBx31.Name = "SlotTxBx31"
        Me.SlotTxBx31.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx31.TabIndex = 49
        '
        'SlotTxBx24
        '
        Me.SlotTxBx24.Location = New System.Drawing.Point(114, 250)
        Me.SlotTxBx24.Name = "SlotTxBx24"
        Me.SlotTxBx24.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx24.TabIndex = 50
        '
        'SlotTxBx23
        '
        Me.SlotTxBx23.Location = New System.Drawing.Point(114, 224)
        Me.SlotTxBx23.Name = "SlotTxBx23"
        Me.SlotTxBx23.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx23.TabIndex = 51
        '
        'SlotTxBx22
        '
        Me.SlotTxBx22.Location = New System.Drawing.Point(114, 198)
        Me.SlotTxBx22.Name = "SlotTxBx22"
        Me.SlotTxBx22.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx22.TabIndex = 52
        '
        'SlotTxBx21
        '
        Me.SlotTxBx21.Location = New System.Drawing.Point(114, 172)
        Me.SlotTxBx21.Name = "SlotTxBx21"
        Me.SlotTxBx21.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx21.TabIndex = 53
        '
        'SlotTxBx14
        '
        Me.SlotTxBx14.Location = New System.Drawing.Point(114, 146)
        Me.SlotTxBx14.Name = "SlotTxBx14"
        Me.SlotTxBx14.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx14.TabIndex = 54
        '
        'SlotTxBx13
        '
        Me.SlotTxBx13.Location = New System.Drawing.Point(114, 120)
        Me.SlotTxBx13.Name = "SlotTxBx13"
        Me.SlotTxBx13.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx13.TabIndex = 55
        '
        'SlotTxBx12
        '
        Me.SlotTxBx12.Location = New System.Drawing.Point(114, 94)
        Me.SlotTxBx12.Name = "SlotTxBx12"
        Me.SlotTxBx12.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx12.TabIndex = 56
        '
        'SlotTxBx11
        '
        Me.SlotTxBx11.Location = New System.Drawing.Point(114, 68)
        Me.SlotTxBx11.Name = "SlotTxBx11"
        Me.SlotTxBx11.Size = New System.Drawing.Size(100, 22)
        Me.SlotTxBx11.TabIndex = 57
        '
        'SlotCkBx64
        '
        Me.SlotCkBx64.Location = New System.Drawing.Point(558, 354)
        Me.SlotCkBx64.Name = "SlotCkBx64"
        Me.SlotCkBx64.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx64.TabIndex = 58
        Me.SlotCkBx64.Text = "Slot 64"
        '
        'SlotCkBx63
        '
        Me.SlotCkBx63.Location = New System.Drawing.Point(558, 328)
        Me.SlotCkBx63.Name = "SlotCkBx63"
        Me.SlotCkBx63.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx63.TabIndex = 59
        Me.SlotCkBx63.Text = "Slot 63"
        '
        'SlotCkBx62
        '
        Me.SlotCkBx62.Location = New System.Drawing.Point(558, 302)
        Me.SlotCkBx62.Name = "SlotCkBx62"
        Me.SlotCkBx62.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx62.TabIndex = 60
        Me.SlotCkBx62.Text = "Slot 62"
        '
        'SlotCkBx61
        '
        Me.SlotCkBx61.Location = New System.Drawing.Point(558, 276)
        Me.SlotCkBx61.Name = "SlotCkBx61"
        Me.SlotCkBx61.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx61.TabIndex = 61
        Me.SlotCkBx61.Text = "Slot 61"
        '
        'SlotCkBx54
        '
        Me.SlotCkBx54.Location = New System.Drawing.Point(558, 250)
        Me.SlotCkBx54.Name = "SlotCkBx54"
        Me.SlotCkBx54.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx54.TabIndex = 62
        Me.SlotCkBx54.Text = "Slot 54"
        '
        'SlotCkBx53
        '
        Me.SlotCkBx53.Location = New System.Drawing.Point(558, 224)
        Me.SlotCkBx53.Name = "SlotCkBx53"
        Me.SlotCkBx53.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx53.TabIndex = 63
        Me.SlotCkBx53.Text = "Slot 53"
        '
        'SlotCkBx52
        '
        Me.SlotCkBx52.Location = New System.Drawing.Point(558, 198)
        Me.SlotCkBx52.Name = "SlotCkBx52"
        Me.SlotCkBx52.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx52.TabIndex = 64
        Me.SlotCkBx52.Text = "Slot 52"
        '
        'SlotCkBx51
        '
        Me.SlotCkBx51.Location = New System.Drawing.Point(558, 172)
        Me.SlotCkBx51.Name = "SlotCkBx51"
        Me.SlotCkBx51.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx51.TabIndex = 65
        Me.SlotCkBx51.Text = "Slot 51"
        '
        'SlotCkBx44
        '
        Me.SlotCkBx44.Location = New System.Drawing.Point(558, 146)
        Me.SlotCkBx44.Name = "SlotCkBx44"
        Me.SlotCkBx44.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx44.TabIndex = 66
        Me.SlotCkBx44.Text = "Slot 44"
        '
        'SlotCkBx43
        '
        Me.SlotCkBx43.Location = New System.Drawing.Point(558, 120)
        Me.SlotCkBx43.Name = "SlotCkBx43"
        Me.SlotCkBx43.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx43.TabIndex = 67
        Me.SlotCkBx43.Text = "Slot 43"
        '
        'SlotCkBx42
        '
        Me.SlotCkBx42.Location = New System.Drawing.Point(558, 94)
        Me.SlotCkBx42.Name = "SlotCkBx42"
        Me.SlotCkBx42.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx42.TabIndex = 68
        Me.SlotCkBx42.Text = "Slot 42"
        '
        'SlotCkBx41
        '
        Me.SlotCkBx41.Location = New System.Drawing.Point(558, 68)
        Me.SlotCkBx41.Name = "SlotCkBx41"
        Me.SlotCkBx41.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx41.TabIndex = 69
        Me.SlotCkBx41.Text = "Slot 41"
        '
        'SlotCkBx34
        '
        Me.SlotCkBx34.Location = New System.Drawing.Point(220, 354)
        Me.SlotCkBx34.Name = "SlotCkBx34"
        Me.SlotCkBx34.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx34.TabIndex = 70
        Me.SlotCkBx34.Text = "Slot 34"
        '
        'SlotCkBx33
        '
        Me.SlotCkBx33.Location = New System.Drawing.Point(220, 328)
        Me.SlotCkBx33.Name = "SlotCkBx33"
        Me.SlotCkBx33.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx33.TabIndex = 71
        Me.SlotCkBx33.Text = "Slot 33"
        '
        'SlotCkBx32
        '
        Me.SlotCkBx32.Location = New System.Drawing.Point(220, 302)
        Me.SlotCkBx32.Name = "SlotCkBx32"
        Me.SlotCkBx32.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx32.TabIndex = 72
        Me.SlotCkBx32.Text = "Slot 32"
        '
        'SlotCkBx31
        '
        Me.SlotCkBx31.Location = New System.Drawing.Point(220, 276)
        Me.SlotCkBx31.Name = "SlotCkBx31"
        Me.SlotCkBx31.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx31.TabIndex = 73
        Me.SlotCkBx31.Text = "Slot 31"
        '
        'SlotCkBx24
        '
        Me.SlotCkBx24.Location = New System.Drawing.Point(220, 250)
        Me.SlotCkBx24.Name = "SlotCkBx24"
        Me.SlotCkBx24.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx24.TabIndex = 74
        Me.SlotCkBx24.Text = "Slot 24"
        '
        'SlotCkBx23
        '
        Me.SlotCkBx23.Location = New System.Drawing.Point(220, 224)
        Me.SlotCkBx23.Name = "SlotCkBx23"
        Me.SlotCkBx23.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx23.TabIndex = 75
        Me.SlotCkBx23.Text = "Slot 23"
        '
        'SlotCkBx22
        '
        Me.SlotCkBx22.Location = New System.Drawing.Point(220, 198)
        Me.SlotCkBx22.Name = "SlotCkBx22"
        Me.SlotCkBx22.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx22.TabIndex = 76
        Me.SlotCkBx22.Text = "Slot 22"
        '
        'SlotCkBx21
        '
        Me.SlotCkBx21.Location = New System.Drawing.Point(220, 172)
        Me.SlotCkBx21.Name = "SlotCkBx21"
        Me.SlotCkBx21.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx21.TabIndex = 77
        Me.SlotCkBx21.Text = "Slot 21"
        '
        'SlotCkBx14
        '
        Me.SlotCkBx14.Location = New System.Drawing.Point(220, 146)
        Me.SlotCkBx14.Name = "SlotCkBx14"
        Me.SlotCkBx14.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx14.TabIndex = 78
        Me.SlotCkBx14.Text = "Slot 14"
        '
        'SlotCkBx13
        '
        Me.SlotCkBx13.Location = New System.Drawing.Point(220, 120)
        Me.SlotCkBx13.Name = "SlotCkBx13"
        Me.SlotCkBx13.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx13.TabIndex = 79
        Me.SlotCkBx13.Text = "Slot 13"
        '
        'SlotCkBx12
        '
        Me.SlotCkBx12.Location = New System.Drawing.Point(220, 94)
        Me.SlotCkBx12.Name = "SlotCkBx12"
        Me.SlotCkBx12.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx12.TabIndex = 80
        Me.SlotCkBx12.Text = "Slot 12"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(346, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 81
        Me.Label29.Text = " Enable or Disable Analog Inputs for Monitoring and Data Logging"
        '
        'SlotCkBx11
        '
        Me.SlotCkBx11.Location = New System.Drawing.Point(220, 68)
        Me.SlotCkBx11.Name = "SlotCkBx11"
        Me.SlotCkBx11.Size = New System.Drawing.Size(110, 22)
        Me.SlotCkBx11.TabIndex = 82
        Me.SlotCkBx11.Text = "Slot 11"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 34)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 20)
        Me.Label30.TabIndex = 83
        Me.Label30.Text = ""
        '
        'ChamberLbl
        '
        Me.ChamberLbl.Location = New System.Drawing.Point(8, 8)
        Me.ChamberLbl.Name = "ChamberLbl"
        Me.ChamberLbl.Size = New System.Drawing.Size(100, 20)
        Me.ChamberLbl.TabIndex = 84
        Me.ChamberLbl.Text = "Chamber"
        '
        'ChamberLstBx
        '
        Me.ChamberLstBx.Items.AddRange(New Object() {"Generic", "Vaporizer (Humidity)", "Temperature / Trace Oxygen", "Humidity", "Single Loop with Humidity", "Temperature / Humidity"})
        Me.ChamberLstBx.Location = New System.Drawing.Point(114, 8)
        Me.ChamberLstBx.Name = "ChamberLstBx"
        Me.ChamberLstBx.Size = New System.Drawing.Size(150, 95)
        Me.ChamberLstBx.TabIndex = 85
        '
        'PVGpBx
        '
        Me.PVGpBx.Controls.Add(Me.Label25)
        Me.PVGpBx.Controls.Add(Me.Label24)
        Me.PVGpBx.Controls.Add(Me.Label23)
        Me.PVGpBx.Controls.Add(Me.Label22)
        Me.PVGpBx.Controls.Add(Me.Label21)
        Me.PVGpBx.Controls.Add(Me.Label20)
        Me.PVGpBx.Controls.Add(Me.PVInputLbl1)
        Me.PVGpBx.Controls.Add(Me.Label19)
        Me.PVGpBx.Controls.Add(Me.PVInputLbl2)
        Me.PVGpBx.Controls.Add(Me.Label18)
        Me.PVGpBx.Controls.Add(Me.PVInputLbl3)
        Me.PVGpBx.Controls.Add(Me.PVUnitsLbl4)
        Me.PVGpBx.Controls.Add(Me.PVInputLbl4)
        Me.PVGpBx.Controls.Add(Me.PVUnitsLbl3)
        Me.PVGpBx.Controls.Add(Me.PVSourceLbl1)
        Me.PVGpBx.Controls.Add(Me.PVUnitsLbl2)
        Me.PVGpBx.Controls.Add(Me.PVSourceLbl2)
        Me.PVGpBx.Controls.Add(Me.PVUnitsLbl1)
        Me.PVGpBx.Controls.Add(Me.PVSourceLbl3)
        Me.PVGpBx.Controls.Add(Me.PVSourceLbl4)
        Me.PVGpBx.Location = New System.Drawing.Point(8, 387)
        Me.PVGpBx.Name = "PVGpBx"
        Me.PVGpBx.Size = New System.Drawing.Size(440, 192)
        Me.PVGpBx.TabIndex = 86
        Me.PVGpBx.Text = "PV"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 20)
        Me.Label25.TabIndex = 87
        Me.Label25.Text = ""
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(114, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 20)
        Me.Label24.TabIndex = 88
        Me.Label24.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(220, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 20)
        Me.Label23.TabIndex = 89
        Me.Label23.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(326, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 20)
        Me.Label22.TabIndex = 90
        Me.Label22.Text = ""
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 20)
        Me.Label21.TabIndex = 91
        Me.Label21.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(114, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 20)
        Me.Label20.TabIndex = 92
        Me.Label20.Text = ""
        '
        'PVInputLbl1
        '
        Me.PVInputLbl1.Location = New System.Drawing.Point(8, 80)
        Me.PVInputLbl1.Name = "PVInputLbl1"
        Me.PVInputLbl1.Size = New System.Drawing.Size(100, 20)
        Me.PVInputLbl1.TabIndex = 93
        Me.PVInputLbl1.Text = "PVInput 1"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(220, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 20)
        Me.Label19.TabIndex = 94
        Me.Label19.Text = ""
        '
        'PVInputLbl2
        '
        Me.PVInputLbl2.Location = New System.Drawing.Point(8, 104)
        Me.PVInputLbl2.Name = "PVInputLbl2"
        Me.PVInputLbl2.Size = New System.Drawing.Size(100, 20)
        Me.PVInputLbl2.TabIndex = 95
        Me.PVInputLbl2.Text = "PVInput 2"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(326, 50)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 20)
        Me.Label18.TabIndex = 96
        Me.Label18.Text = ""
        '
        'PVInputLbl3
        '
        Me.PVInputLbl3.Location = New System.Drawing.Point(8, 128)
        Me.PVInputLbl3.Name = "PVInputLbl3"
        Me.PVInputLbl3.Size = New System.Drawing.Size(100, 20)
        Me.PVInputLbl3.TabIndex = 97
        Me.PVInputLbl3.Text = "PVInput 3"
        '
        'PVUnitsLbl4
        '
        Me.PVUnitsLbl4.Location = New System.Drawing.Point(114, 152)
        Me.PVUnitsLbl4.Name = "PVUnitsLbl4"
        Me.PVUnitsLbl4.Size = New System.Drawing.Size(100, 20)
        Me.PVUnitsLbl4.TabIndex = 98
        Me.PVUnitsLbl4.Text = "PVUnits 4"
        '
        'PVInputLbl4
        '
        Me.PVInputLbl4.Location = New System.Drawing.Point(8, 152)
        Me.PVInputLbl4.Name = "PVInputLbl4"
        Me.PVInputLbl4.Size = New System.Drawing.Size(100, 20)
        Me.PVInputLbl4.TabIndex = 99
        Me.PVInputLbl4.Text = "PVInput 4"
        '
        'PVUnitsLbl3
        '
        Me.PVUnitsLbl3.Location = New System.Drawing.Point(114, 128)
        Me.PVUnitsLbl3.Name = "PVUnitsLbl3"
        Me.PVUnitsLbl3.Size = New System.Drawing.Size(100, 20)
        Me.PVUnitsLbl3.TabIndex = 100
        Me.PVUnitsLbl3.Text = "PVUnits 3"
        '
        'PVSourceLbl1
        '
        Me.PVSourceLbl1.Location = New System.Drawing.Point(220, 80)
        Me.PVSourceLbl1.Name = "PVSourceLbl1"
        Me.PVSourceLbl1.Size = New System.Drawing.Size(100, 20)
        Me.PVSourceLbl1.TabIndex = 101
        Me.PVSourceLbl1.Text = "PVSource 1"
        '
        'PVUnitsLbl2
        '
        Me.PVUnitsLbl2.Location = New System.Drawing.Point(114, 104)
        Me.PVUnitsLbl2.Name = "PVUnitsLbl2"
        Me.PVUnitsLbl2.Size = New System.Drawing.Size(100, 20)
        Me.PVUnitsLbl2.TabIndex = 102
        Me.PVUnitsLbl2.Text = "PVUnits 2"
        '
        'PVSourceLbl2
        '
        Me.PVSourceLbl2.Location = New System.Drawing.Point(220, 104)
        Me.PVSourceLbl2.Name = "PVSourceLbl2"
        Me.PVSourceLbl2.Size = New System.Drawing.Size(100, 20)
        Me.PVSourceLbl2.TabIndex = 103
        Me.PVSourceLbl2.Text = "PVSource 2"
        '
        'PVUnitsLbl1
        '
        Me.PVUnitsLbl1.Location = New System.Drawing.Point(114, 80)
        Me.PVUnitsLbl1.Name = "PVUnitsLbl1"
        Me.PVUnitsLbl1.Size = New System.Drawing.Size(100, 20)
        Me.PVUnitsLbl1.TabIndex = 104
        Me.PVUnitsLbl1.Text = "PVUnits 1"
        '
        'PVSourceLbl3
        '
        Me.PVSourceLbl3.Location = New System.Drawing.Point(220, 128)
        Me.PVSourceLbl3.Name = "PVSourceLbl3"
        Me.PVSourceLbl3.Size = New System.Drawing.Size(100, 20)
        Me.PVSourceLbl3.TabIndex = 105
        Me.PVSourceLbl3.Text = "PVSource 3"
        '
        'PVSourceLbl4
        '
        Me.PVSourceLbl4.Location = New System.Drawing.Point(220, 152)
        Me.PVSourceLbl4.Name = "PVSourceLbl4"
        Me.PVSourceLbl4.Size = New System.Drawing.Size(100, 20)
        Me.PVSourceLbl4.TabIndex = 106
        Me.PVSourceLbl4.Text = "PVSource 4"
        '
        'SPLbl4
        '
        Me.SPLbl4.Location = New System.Drawing.Point(8, 233)
        Me.SPLbl4.Name = "SPLbl4"
        Me.SPLbl4.Size = New System.Drawing.Size(100, 20)
        Me.SPLbl4.TabIndex = 107
        Me.SPLbl4.Text = "SP 4"
        '
        'SPLbl3
        '
        Me.SPLbl3.Location = New System.Drawing.Point(8, 203)
        Me.SPLbl3.Name = "SPLbl3"
        Me.SPLbl3.Size = New System.Drawing.Size(100, 20)
        Me.SPLbl3.TabIndex = 108
        Me.SPLbl3.Text = "SP 3"
        '
        'SPLbl2
        '
        Me.SPLbl2.Location = New System.Drawing.Point(8, 173)
        Me.SPLbl2.Name = "SPLbl2"
        Me.SPLbl2.Size = New System.Drawing.Size(100, 20)
        Me.SPLbl2.TabIndex = 109
        Me.SPLbl2.Text = "SP 2"
        '
        'SPLbl1
        '
        Me.SPLbl1.Location = New System.Drawing.Point(8, 143)
        Me.SPLbl1.Name = "SPLbl1"
        Me.SPLbl1.Size = New System.Drawing.Size(100, 20)
        Me.SPLbl1.TabIndex = 110
        Me.SPLbl1.Text = "SP 1"
        '
        'ProfileCkBx
        '
        Me.ProfileCkBx.Location = New System.Drawing.Point(270, 8)
        Me.ProfileCkBx.Name = "ProfileCkBx"
        Me.ProfileCkBx.Size = New System.Drawing.Size(110, 22)
        Me.ProfileCkBx.TabIndex = 111
        Me.ProfileCkBx.Text = "Profile"
        '
        'LoopLbl2
        '
        Me.LoopLbl2.Location = New System.Drawing.Point(114, 173)
        Me.LoopLbl2.Name = "LoopLbl2"
        Me.LoopLbl2.Size = New System.Drawing.Size(100, 20)
        Me.LoopLbl2.TabIndex = 112
        Me.LoopLbl2.Text = "Loop 2"
        '
        'LoopLbl3
        '
        Me.LoopLbl3.Location = New System.Drawing.Point(114, 203)
        Me.LoopLbl3.Name = "LoopLbl3"
        Me.LoopLbl3.Size = New System.Drawing.Size(100, 20)
        Me.LoopLbl3.TabIndex = 113
        Me.LoopLbl3.Text = "Loop 3"
        '
        'LoopLbl4
        '
        Me.LoopLbl4.Location = New System.Drawing.Point(114, 233)
        Me.LoopLbl4.Name = "LoopLbl4"
        Me.LoopLbl4.Size = New System.Drawing.Size(100, 20)
        Me.LoopLbl4.TabIndex = 114
        Me.LoopLbl4.Text = "Loop 4"
        '
        'CLPNamesLbl
        '
        Me.CLPNamesLbl.Location = New System.Drawing.Point(386, 8)
        Me.CLPNamesLbl.Name = "CLPNamesLbl"
        Me.CLPNamesLbl.Size = New System.Drawing.Size(100, 20)
        Me.CLPNamesLbl.TabIndex = 115
        Me.CLPNamesLbl.Text = "Loop Names"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(492, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = ""
        '
        'InnerTxBx2
        '
        Me.InnerTxBx2.Location = New System.Drawing.Point(220, 173)
        Me.InnerTxBx2.Name = "InnerTxBx2"
        Me.InnerTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.InnerTxBx2.TabIndex = 117
        '
        'InnerTxBx1
        '
        Me.InnerTxBx1.Location = New System.Drawing.Point(220, 143)
        Me.InnerTxBx1.Name = "InnerTxBx1"
        Me.InnerTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.InnerTxBx1.TabIndex = 118
        '
        'LPBtn4
        '
        Me.LPBtn4.Location = New System.Drawing.Point(326, 233)
        Me.LPBtn4.Name = "LPBtn4"
        Me.LPBtn4.Size = New System.Drawing.Size(100, 26)
        Me.LPBtn4.TabIndex = 119
        Me.LPBtn4.Text = "YES"
        Me.LPBtn4.UseVisualStyleBackColor = True
        '
        'CntrlTxBx4
        '
        Me.CntrlTxBx4.Location = New System.Drawing.Point(432, 233)
        Me.CntrlTxBx4.Name = "CntrlTxBx4"
        Me.CntrlTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.CntrlTxBx4.TabIndex = 120
        '
        'LPBtn3
        '
        Me.LPBtn3.Location = New System.Drawing.Point(326, 203)
        Me.LPBtn3.Name = "LPBtn3"
        Me.LPBtn3.Size = New System.Drawing.Size(100, 26)
        Me.LPBtn3.TabIndex = 121
        Me.LPBtn3.Text = "YES"
        Me.LPBtn3.UseVisualStyleBackColor = True
        '
        'LPBtn2
        '
        Me.LPBtn2.Location = New System.Drawing.Point(326, 173)
        Me.LPBtn2.Name = "LPBtn2"
        Me.LPBtn2.Size = New System.Drawing.Size(100, 26)
        Me.LPBtn2.TabIndex = 122
        Me.LPBtn2.Text = "YES"
        Me.LPBtn2.UseVisualStyleBackColor = True
        '
        'LPBtn1
        '
        Me.LPBtn1.Location = New System.Drawing.Point(326, 143)
        Me.LPBtn1.Name = "LPBtn1"
        Me.LPBtn1.Size = New System.Drawing.Size(100, 26)
        Me.LPBtn1.TabIndex = 123
        Me.LPBtn1.Text = "YES"
        Me.LPBtn1.UseVisualStyleBackColor = True
        '
        'F4TPartNumLbl
        '
        Me.F4TPartNumLbl.Location = New System.Drawing.Point(598, 8)
        Me.F4TPartNumLbl.Name = "F4TPartNumLbl"
        Me.F4TPartNumLbl.Size = New System.Drawing.Size(100, 20)
        Me.F4TPartNumLbl.TabIndex = 124
        Me.F4TPartNumLbl.Text = "F4 TPart Num"
        '
        'CntrlTxBx3
        '
        Me.CntrlTxBx3.Location = New System.Drawing.Point(432, 203)
        Me.CntrlTxBx3.Name = "CntrlTxBx3"
        Me.CntrlTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.CntrlTxBx3.TabIndex = 125
        '
        'CntrlTxBx2
        '
        Me.CntrlTxBx2.Location = New System.Drawing.Point(432, 173)
        Me.CntrlTxBx2.Name = "CntrlTxBx2"
        Me.CntrlTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.CntrlTxBx2.TabIndex = 126
        '
        'CntrlTxBx1
        '
        Me.CntrlTxBx1.Location = New System.Drawing.Point(432, 143)
        Me.CntrlTxBx1.Name = "CntrlTxBx1"
        Me.CntrlTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.CntrlTxBx1.TabIndex = 127
        '
        'LimitGrpBx
        '
        Me.LimitGrpBx.Controls.Add(Me.LimitTxBx2)
        Me.LimitGrpBx.Controls.Add(Me.LimitLbl2)
        Me.LimitGrpBx.Controls.Add(Me.LimitTxBx1)
        Me.LimitGrpBx.Controls.Add(Me.LimitLbl1)
        Me.LimitGrpBx.Controls.Add(Me.Label16)
        Me.LimitGrpBx.Location = New System.Drawing.Point(456, 387)
        Me.LimitGrpBx.Name = "LimitGrpBx"
        Me.LimitGrpBx.Size = New System.Drawing.Size(238, 122)
        Me.LimitGrpBx.TabIndex = 128
        Me.LimitGrpBx.Text = "Limit"
        '
        'LimitTxBx2
        '
        Me.LimitTxBx2.Location = New System.Drawing.Point(8, 80)
        Me.LimitTxBx2.Name = "LimitTxBx2"
        Me.LimitTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.LimitTxBx2.TabIndex = 129
        '
        'LimitLbl2
        '
        Me.LimitLbl2.Location = New System.Drawing.Point(114, 80)
        Me.LimitLbl2.Name = "LimitLbl2"
        Me.LimitLbl2.Size = New System.Drawing.Size(100, 20)
        Me.LimitLbl2.TabIndex = 130
        Me.LimitLbl2.Text = "Limit 2"
        '
        'LimitTxBx1
        '
        Me.LimitTxBx1.Location = New System.Drawing.Point(8, 54)
        Me.LimitTxBx1.Name = "LimitTxBx1"
        Me.LimitTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.LimitTxBx1.TabIndex = 131
        '
        'LimitLbl1
        '
        Me.LimitLbl1.Location = New System.Drawing.Point(114, 54)
        Me.LimitLbl1.Name = "LimitLbl1"
        Me.LimitLbl1.Size = New System.Drawing.Size(100, 20)
        Me.LimitLbl1.TabIndex = 132
        Me.LimitLbl1.Text = "Limit 1"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 20)
        Me.Label16.TabIndex = 133
        Me.Label16.Text = "Limit Name"
        '
        'InfoLbl1
        '
        Me.InfoLbl1.Location = New System.Drawing.Point(8, 8)
        Me.InfoLbl1.Name = "InfoLbl1"
        Me.InfoLbl1.Size = New System.Drawing.Size(100, 20)
        Me.InfoLbl1.TabIndex = 134
        Me.InfoLbl1.Text = "Info 1"
        '
        'IPLabelGrpBx
        '
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl1F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl6F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl5F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl4F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl3F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl2F)
        Me.IPLabelGrpBx.Controls.Add(Me.IPNoteLblF)
        Me.IPLabelGrpBx.Location = New System.Drawing.Point(8, 363)
        Me.IPLabelGrpBx.Name = "IPLabelGrpBx"
        Me.IPLabelGrpBx.Size = New System.Drawing.Size(132, 214)
        Me.IPLabelGrpBx.TabIndex = 135
        Me.IPLabelGrpBx.Text = "IPLabel"
        '
        'IPLbl1F
        '
        Me.IPLbl1F.Location = New System.Drawing.Point(8, 54)
        Me.IPLbl1F.Name = "IPLbl1F"
        Me.IPLbl1F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl1F.TabIndex = 136
        Me.IPLbl1F.Text = "IP 1 F"
        '
        'IPLbl6F
        '
        Me.IPLbl6F.Location = New System.Drawing.Point(8, 174)
        Me.IPLbl6F.Name = "IPLbl6F"
        Me.IPLbl6F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl6F.TabIndex = 137
        Me.IPLbl6F.Text = "IP 6 F"
        '
        'IPLbl5F
        '
        Me.IPLbl5F.Location = New System.Drawing.Point(8, 150)
        Me.IPLbl5F.Name = "IPLbl5F"
        Me.IPLbl5F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl5F.TabIndex = 138
        Me.IPLbl5F.Text = "IP 5 F"
        '
        'IPLbl4F
        '
        Me.IPLbl4F.Location = New System.Drawing.Point(8, 126)
        Me.IPLbl4F.Name = "IPLbl4F"
        Me.IPLbl4F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl4F.TabIndex = 139
        Me.IPLbl4F.Text = "IP 4 F"
        '
        'IPLbl3F
        '
        Me.IPLbl3F.Location = New System.Drawing.Point(8, 102)
        Me.IPLbl3F.Name = "IPLbl3F"
        Me.IPLbl3F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl3F.TabIndex = 140
        Me.IPLbl3F.Text = "IP 3 F"
        '
        'IPLbl2F
        '
        Me.IPLbl2F.Location = New System.Drawing.Point(8, 78)
        Me.IPLbl2F.Name = "IPLbl2F"
        Me.IPLbl2F.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl2F.TabIndex = 141
        Me.IPLbl2F.Text = "IP 2 F"
        '
        'IPNoteLblF
        '
        Me.IPNoteLblF.Location = New System.Drawing.Point(8, 24)
        Me.IPNoteLblF.Name = "IPNoteLblF"
        Me.IPNoteLblF.Size = New System.Drawing.Size(100, 20)
        Me.IPNoteLblF.TabIndex = 142
        Me.IPNoteLblF.Text = "IPNote F"
        '
        'PVInfoLbl
        '
        Me.PVInfoLbl.Location = New System.Drawing.Point(8, 109)
        Me.PVInfoLbl.Name = "PVInfoLbl"
        Me.PVInfoLbl.Size = New System.Drawing.Size(100, 20)
        Me.PVInfoLbl.TabIndex = 143
        Me.PVInfoLbl.Text = "PVInfo"
        '
        'PV2UnitsTxBx
        '
        Me.PV2UnitsTxBx.Location = New System.Drawing.Point(538, 173)
        Me.PV2UnitsTxBx.Name = "PV2UnitsTxBx"
        Me.PV2UnitsTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PV2UnitsTxBx.TabIndex = 144
        '
        'PV1UnitsTxBx
        '
        Me.PV1UnitsTxBx.Location = New System.Drawing.Point(538, 143)
        Me.PV1UnitsTxBx.Name = "PV1UnitsTxBx"
        Me.PV1UnitsTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PV1UnitsTxBx.TabIndex = 145
        '
        'ProfileLbl2
        '
        Me.ProfileLbl2.Location = New System.Drawing.Point(644, 173)
        Me.ProfileLbl2.Name = "ProfileLbl2"
        Me.ProfileLbl2.Size = New System.Drawing.Size(100, 20)
        Me.ProfileLbl2.TabIndex = 146
        Me.ProfileLbl2.Text = "Profile 2"
        '
        'ProfileLbl1
        '
        Me.ProfileLbl1.Location = New System.Drawing.Point(644, 143)
        Me.ProfileLbl1.Name = "ProfileLbl1"
        Me.ProfileLbl1.Size = New System.Drawing.Size(100, 20)
        Me.ProfileLbl1.TabIndex = 147
        Me.ProfileLbl1.Text = "Profile 1"
        '
        'NameLbl
        '
        Me.NameLbl.Location = New System.Drawing.Point(114, 109)
        Me.NameLbl.Name = "NameLbl"
        Me.NameLbl.Size = New System.Drawing.Size(100, 20)
        Me.NameLbl.TabIndex = 148
        Me.NameLbl.Text = "Name"
        '
        'LP3CkBx
        '
        Me.LP3CkBx.Location = New System.Drawing.Point(8, 325)
        Me.LP3CkBx.Name = "LP3CkBx"
        Me.LP3CkBx.Size = New System.Drawing.Size(110, 22)
        Me.LP3CkBx.TabIndex = 149
        Me.LP3CkBx.Text = "LP3"
        '
        'LP2CkBx
        '
        Me.LP2CkBx.Location = New System.Drawing.Point(8, 299)
        Me.LP2CkBx.Name = "LP2CkBx"
        Me.LP2CkBx.Size = New System.Drawing.Size(110, 22)
        Me.LP2CkBx.TabIndex = 150
        Me.LP2CkBx.Text = "LP2"
        '
        'LP1CkBx
        '
        Me.LP1CkBx.Location = New System.Drawing.Point(8, 273)
        Me.LP1CkBx.Name = "LP1CkBx"
        Me.LP1CkBx.Size = New System.Drawing.Size(110, 22)
        Me.LP1CkBx.TabIndex = 151
        Me.LP1CkBx.Text = "LP1"
        '
        'LP4CkBx
        '
        Me.LP4CkBx.Location = New System.Drawing.Point(8, 351)
        Me.LP4CkBx.Name = "LP4CkBx"
        Me.LP4CkBx.Size = New System.Drawing.Size(110, 22)
        Me.LP4CkBx.TabIndex = 152
        Me.LP4CkBx.Text = "LP4"
        '
        'CntrlUnitLbl2
        '
        Me.CntrlUnitLbl2.Location = New System.Drawing.Point(124, 299)
        Me.CntrlUnitLbl2.Name = "CntrlUnitLbl2"
        Me.CntrlUnitLbl2.Size = New System.Drawing.Size(100, 22)
        Me.CntrlUnitLbl2.TabIndex = 153
        '
        'CntrlUnitLbl1
        '
        Me.CntrlUnitLbl1.Location = New System.Drawing.Point(124, 273)
        Me.CntrlUnitLbl1.Name = "CntrlUnitLbl1"
        Me.CntrlUnitLbl1.Size = New System.Drawing.Size(100, 22)
        Me.CntrlUnitLbl1.TabIndex = 154
        '
        'CntrlUnitLbl4
        '
        Me.CntrlUnitLbl4.Location = New System.Drawing.Point(124, 351)
        Me.CntrlUnitLbl4.Name = "CntrlUnitLbl4"
        Me.CntrlUnitLbl4.Size = New System.Drawing.Size(100, 22)
        Me.CntrlUnitLbl4.TabIndex = 155
        '
        'CntrlUnitLbl3
        '
        Me.CntrlUnitLbl3.Location = New System.Drawing.Point(124, 325)
        Me.CntrlUnitLbl3.Name = "CntrlUnitLbl3"
        Me.CntrlUnitLbl3.Size = New System.Drawing.Size(100, 22)
        Me.CntrlUnitLbl3.TabIndex = 156
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(220, 109)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 157
        Me.Label7.Text = "Inner Loop Name"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(326, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 158
        Me.Label6.Text = "Control Loop Used"
        '
        'LoopLbl1
        '
        Me.LoopLbl1.Location = New System.Drawing.Point(114, 143)
        Me.LoopLbl1.Name = "LoopLbl1"
        Me.LoopLbl1.Size = New System.Drawing.Size(100, 20)
        Me.LoopLbl1.TabIndex = 159
        Me.LoopLbl1.Text = "Loop 1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(432, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 160
        Me.Label4.Text = "Loop Name"
        '
        'DigitalInTxBx4
        '
        Me.DigitalInTxBx4.Location = New System.Drawing.Point(230, 351)
        Me.DigitalInTxBx4.Name = "DigitalInTxBx4"
        Me.DigitalInTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.DigitalInTxBx4.TabIndex = 161
        '
        'DigitalInTxBx3
        '
        Me.DigitalInTxBx3.Location = New System.Drawing.Point(230, 325)
        Me.DigitalInTxBx3.Name = "DigitalInTxBx3"
        Me.DigitalInTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.DigitalInTxBx3.TabIndex = 162
        '
        'DigitalInTxBx2
        '
        Me.DigitalInTxBx2.Location = New System.Drawing.Point(230, 299)
        Me.DigitalInTxBx2.Name = "DigitalInTxBx2"
        Me.DigitalInTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.DigitalInTxBx2.TabIndex = 163
        '
        'DigitalInTxBx1
        '
        Me.DigitalInTxBx1.Location = New System.Drawing.Point(230, 273)
        Me.DigitalInTxBx1.Name = "DigitalInTxBx1"
        Me.DigitalInTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.DigitalInTxBx1.TabIndex = 164
        '
        'PV4UnitsTxBx
        '
        Me.PV4UnitsTxBx.Location = New System.Drawing.Point(538, 233)
        Me.PV4UnitsTxBx.Name = "PV4UnitsTxBx"
        Me.PV4UnitsTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PV4UnitsTxBx.TabIndex = 165
        '
        'PV3UnitsTxBx
        '
        Me.PV3UnitsTxBx.Location = New System.Drawing.Point(538, 203)
        Me.PV3UnitsTxBx.Name = "PV3UnitsTxBx"
        Me.PV3UnitsTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PV3UnitsTxBx.TabIndex = 166
        '
        'ProfileLbl4
        '
        Me.ProfileLbl4.Location = New System.Drawing.Point(644, 233)
        Me.ProfileLbl4.Name = "ProfileLbl4"
        Me.ProfileLbl4.Size = New System.Drawing.Size(100, 20)
        Me.ProfileLbl4.TabIndex = 167
        Me.ProfileLbl4.Text = "Profile 4"
        '
        'ProfileLbl3
        '
        Me.ProfileLbl3.Location = New System.Drawing.Point(644, 203)
        Me.ProfileLbl3.Name = "ProfileLbl3"
        Me.ProfileLbl3.Size = New System.Drawing.Size(100, 20)
        Me.ProfileLbl3.TabIndex = 168
        Me.ProfileLbl3.Text = "Profile 3"
        '
        'AnalogScaleLbl
        '
        Me.AnalogScaleLbl.Location = New System.Drawing.Point(114, 34)
        Me.AnalogScaleLbl.Name = "AnalogScaleLbl"
        Me.AnalogScaleLbl.Size = New System.Drawing.Size(100, 20)
        Me.AnalogScaleLbl.TabIndex = 169
        Me.AnalogScaleLbl.Text = "Analog Scale"
        '
        'AnalogScaleCmBx
        '
        Me.AnalogScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.AnalogScaleCmBx.Location = New System.Drawing.Point(220, 34)
        Me.AnalogScaleCmBx.Name = "AnalogScaleCmBx"
        Me.AnalogScaleCmBx.Size = New System.Drawing.Size(110, 24)
        Me.AnalogScaleCmBx.TabIndex = 170
        '
        'AnalogSclLbl
        '
        Me.AnalogSclLbl.Location = New System.Drawing.Point(538, 109)
        Me.AnalogSclLbl.Name = "AnalogSclLbl"
        Me.AnalogSclLbl.Size = New System.Drawing.Size(100, 20)
        Me.AnalogSclLbl.TabIndex = 171
        Me.AnalogSclLbl.Text = "Input Scale"
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(644, 109)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(110, 24)
        Me.InputScaleCmBx.TabIndex = 172
        '
        'SerialBtn
        '
        Me.SerialBtn.Location = New System.Drawing.Point(114, 8)
        Me.SerialBtn.Name = "SerialBtn"
        Me.SerialBtn.Size = New System.Drawing.Size(100, 26)
        Me.SerialBtn.TabIndex = 173
        Me.SerialBtn.Text = "Serial"
        Me.SerialBtn.UseVisualStyleBackColor = True
        '
        'ComLbl
        '
        Me.ComLbl.Location = New System.Drawing.Point(220, 8)
        Me.ComLbl.Name = "ComLbl"
        Me.ComLbl.Size = New System.Drawing.Size(100, 20)
        Me.ComLbl.TabIndex = 174
        Me.ComLbl.Text = "Com"
        '
        'ReadOnlyCkBx12
        '
        Me.ReadOnlyCkBx12.Location = New System.Drawing.Point(8, 248)
        Me.ReadOnlyCkBx12.Name = "ReadOnlyCkBx12"
        Me.ReadOnlyCkBx12.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx12.TabIndex = 175
        Me.ReadOnlyCkBx12.Text = "Read Only"
        '
        'ReadOnlyCkBx9
        '
        Me.ReadOnlyCkBx9.Location = New System.Drawing.Point(8, 158)
        Me.ReadOnlyCkBx9.Name = "ReadOnlyCkBx9"
        Me.ReadOnlyCkBx9.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx9.TabIndex = 176
        Me.ReadOnlyCkBx9.Text = "Read Only"
        '
        'ReadOnlyCkBx8
        '
        Me.ReadOnlyCkBx8.Location = New System.Drawing.Point(8, 128)
        Me.ReadOnlyCkBx8.Name = "ReadOnlyCkBx8"
        Me.ReadOnlyCkBx8.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx8.TabIndex = 177
        Me.ReadOnlyCkBx8.Text = "Read Only"
        '
        'ReadOnlyCkBx11
        '
        Me.ReadOnlyCkBx11.Location = New System.Drawing.Point(8, 218)
        Me.ReadOnlyCkBx11.Name = "ReadOnlyCkBx11"
        Me.ReadOnlyCkBx11.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx11.TabIndex = 178
        Me.ReadOnlyCkBx11.Text = "Read Only"
        '
        'ReadOnlyCkBx10
        '
        Me.ReadOnlyCkBx10.Location = New System.Drawing.Point(8, 188)
        Me.ReadOnlyCkBx10.Name = "ReadOnlyCkBx10"
        Me.ReadOnlyCkBx10.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx10.TabIndex = 179
        Me.ReadOnlyCkBx10.Text = "Read Only"
        '
        'ReadOnlyCkBx7
        '
        Me.ReadOnlyCkBx7.Location = New System.Drawing.Point(8, 98)
        Me.ReadOnlyCkBx7.Name = "ReadOnlyCkBx7"
        Me.ReadOnlyCkBx7.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx7.TabIndex = 180
        Me.ReadOnlyCkBx7.Text = "Read Only"
        '
        'ReadOnlyCkBx6
        '
        Me.ReadOnlyCkBx6.Location = New System.Drawing.Point(8, 68)
        Me.ReadOnlyCkBx6.Name = "ReadOnlyCkBx6"
        Me.ReadOnlyCkBx6.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx6.TabIndex = 181
        Me.ReadOnlyCkBx6.Text = "Read Only"
        '
        'ReadOnlyCkBx5
        '
        Me.ReadOnlyCkBx5.Location = New System.Drawing.Point(8, 38)
        Me.ReadOnlyCkBx5.Name = "ReadOnlyCkBx5"
        Me.ReadOnlyCkBx5.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx5.TabIndex = 182
        Me.ReadOnlyCkBx5.Text = "Read Only"
        '
        'Var8Lbl
        '
        Me.Var8Lbl.Location = New System.Drawing.Point(124, 128)
        Me.Var8Lbl.Name = "Var8Lbl"
        Me.Var8Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var8Lbl.TabIndex = 183
        Me.Var8Lbl.Text = "Var 8"
        '
        'Var8Type
        '
        Me.Var8Type.Location = New System.Drawing.Point(230, 128)
        Me.Var8Type.Name = "Var8Type"
        Me.Var8Type.Size = New System.Drawing.Size(100, 26)
        Me.Var8Type.TabIndex = 184
        Me.Var8Type.Text = "Var 8 Type"
        Me.Var8Type.UseVisualStyleBackColor = True
        '
        'Var7Lbl
        '
        Me.Var7Lbl.Location = New System.Drawing.Point(124, 98)
        Me.Var7Lbl.Name = "Var7Lbl"
        Me.Var7Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var7Lbl.TabIndex = 185
        Me.Var7Lbl.Text = "Var 7"
        '
        'Var7Type
        '
        Me.Var7Type.Location = New System.Drawing.Point(230, 98)
        Me.Var7Type.Name = "Var7Type"
        Me.Var7Type.Size = New System.Drawing.Size(100, 26)
        Me.Var7Type.TabIndex = 186
        Me.Var7Type.Text = "Var 7 Type"
        Me.Var7Type.UseVisualStyleBackColor = True
        '
        'Var6Lbl
        '
        Me.Var6Lbl.Location = New System.Drawing.Point(124, 68)
        Me.Var6Lbl.Name = "Var6Lbl"
        Me.Var6Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var6Lbl.TabIndex = 187
        Me.Var6Lbl.Text = "Var 6"
        '
        'Var6Type
        '
        Me.Var6Type.Location = New System.Drawing.Point(230, 68)
        Me.Var6Type.Name = "Var6Type"
        Me.Var6Type.Size = New System.Drawing.Size(100, 26)
        Me.Var6Type.TabIndex = 188
        Me.Var6Type.Text = "Var 6 Type"
        Me.Var6Type.UseVisualStyleBackColor = True
        '
        'Var5Lbl
        '
        Me.Var5Lbl.Location = New System.Drawing.Point(124, 38)
        Me.Var5Lbl.Name = "Var5Lbl"
        Me.Var5Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var5Lbl.TabIndex = 189
        Me.Var5Lbl.Text = "Var 5"
        '
        'Var5Type
        '
        Me.Var5Type.Location = New System.Drawing.Point(230, 38)
        Me.Var5Type.Name = "Var5Type"
        Me.Var5Type.Size = New System.Drawing.Size(100, 26)
        Me.Var5Type.TabIndex = 190
        Me.Var5Type.Text = "Var 5 Type"
        Me.Var5Type.UseVisualStyleBackColor = True
        '
        'VarText8
        '
        Me.VarText8.Location = New System.Drawing.Point(336, 128)
        Me.VarText8.Name = "VarText8"
        Me.VarText8.Size = New System.Drawing.Size(100, 22)
        Me.VarText8.TabIndex = 191
        '
        'VarText7
        '
        Me.VarText7.Location = New System.Drawing.Point(336, 98)
        Me.VarText7.Name = "VarText7"
        Me.VarText7.Size = New System.Drawing.Size(100, 22)
        Me.VarText7.TabIndex = 192
        '
        'VarText6
        '
        Me.VarText6.Location = New System.Drawing.Point(336, 68)
        Me.VarText6.Name = "VarText6"
        Me.VarText6.Size = New System.Drawing.Size(100, 22)
        Me.VarText6.TabIndex = 193
        '
        'VarText5
        '
        Me.VarText5.Location = New System.Drawing.Point(336, 38)
        Me.VarText5.Name = "VarText5"
        Me.VarText5.Size = New System.Drawing.Size(100, 22)
        Me.VarText5.TabIndex = 194
        '
        'VarButton8
        '
        Me.VarButton8.Location = New System.Drawing.Point(442, 128)
        Me.VarButton8.Name = "VarButton8"
        Me.VarButton8.Size = New System.Drawing.Size(100, 26)
        Me.VarButton8.TabIndex = 195
        Me.VarButton8.Text = "Not Used"
        Me.VarButton8.UseVisualStyleBackColor = True
        '
        'VarButton7
        '
        Me.VarButton7.Location = New System.Drawing.Point(442, 98)
        Me.VarButton7.Name = "VarButton7"
        Me.VarButton7.Size = New System.Drawing.Size(100, 26)
        Me.VarButton7.TabIndex = 196
        Me.VarButton7.Text = "Not Used"
        Me.VarButton7.UseVisualStyleBackColor = True
        '
        'VarButton6
        '
        Me.VarButton6.Location = New System.Drawing.Point(442, 68)
        Me.VarButton6.Name = "VarButton6"
        Me.VarButton6.Size = New System.Drawing.Size(100, 26)
        Me.VarButton6.TabIndex = 197
        Me.VarButton6.Text = "Not Used"
        Me.VarButton6.UseVisualStyleBackColor = True
        '
        'VarButton5
        '
        Me.VarButton5.Location = New System.Drawing.Point(442, 38)
        Me.VarButton5.Name = "VarButton5"
        Me.VarButton5.Size = New System.Drawing.Size(100, 26)
        Me.VarButton5.TabIndex = 198
        Me.VarButton5.Text = "Not Used"
        Me.VarButton5.UseVisualStyleBackColor = True
        '
        'Var12Lbl
        '
        Me.Var12Lbl.Location = New System.Drawing.Point(124, 248)
        Me.Var12Lbl.Name = "Var12Lbl"
        Me.Var12Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var12Lbl.TabIndex = 199
        Me.Var12Lbl.Text = "Var 12"
        '
        'Var12Type
        '
        Me.Var12Type.Location = New System.Drawing.Point(230, 248)
        Me.Var12Type.Name = "Var12Type"
        Me.Var12Type.Size = New System.Drawing.Size(100, 26)
        Me.Var12Type.TabIndex = 200
        Me.Var12Type.Text = "Var 12 Type"
        Me.Var12Type.UseVisualStyleBackColor = True
        '
        'Var11Lbl
        '
        Me.Var11Lbl.Location = New System.Drawing.Point(124, 218)
        Me.Var11Lbl.Name = "Var11Lbl"
        Me.Var11Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var11Lbl.TabIndex = 201
        Me.Var11Lbl.Text = "Var 11"
        '
        'Var11Type
        '
        Me.Var11Type.Location = New System.Drawing.Point(230, 218)
        Me.Var11Type.Name = "Var11Type"
        Me.Var11Type.Size = New System.Drawing.Size(100, 26)
        Me.Var11Type.TabIndex = 202
        Me.Var11Type.Text = "Var 11 Type"
        Me.Var11Type.UseVisualStyleBackColor = True
        '
        'Var10Lbl
        '
        Me.Var10Lbl.Location = New System.Drawing.Point(124, 188)
        Me.Var10Lbl.Name = "Var10Lbl"
        Me.Var10Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var10Lbl.TabIndex = 203
        Me.Var10Lbl.Text = "Var 10"
        '
        'Var10Type
        '
        Me.Var10Type.Location = New System.Drawing.Point(230, 188)
        Me.Var10Type.Name = "Var10Type"
        Me.Var10Type.Size = New System.Drawing.Size(100, 26)
        Me.Var10Type.TabIndex = 204
        Me.Var10Type.Text = "Var 10 Type"
        Me.Var10Type.UseVisualStyleBackColor = True
        '
        'Var9Lbl
        '
        Me.Var9Lbl.Location = New System.Drawing.Point(124, 158)
        Me.Var9Lbl.Name = "Var9Lbl"
        Me.Var9Lbl.Size = New System.Drawing.Size(100, 20)
        Me.Var9Lbl.TabIndex = 205
        Me.Var9Lbl.Text = "Var 9"
        '
        'Var9Type
        '
        Me.Var9Type.Location = New System.Drawing.Point(230, 158)
        Me.Var9Type.Name = "Var9Type"
        Me.Var9Type.Size = New System.Drawing.Size(100, 26)
        Me.Var9Type.TabIndex = 206
        Me.Var9Type.Text = "Var 9 Type"
        Me.Var9Type.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 20)
        Me.Label12.TabIndex = 207
        Me.Label12.Text = ""
        '
        'VarText12
        '
        Me.VarText12.Location = New System.Drawing.Point(336, 248)
        Me.VarText12.Name = "VarText12"
        Me.VarText12.Size = New System.Drawing.Size(100, 22)
        Me.VarText12.TabIndex = 208
        '
        'VarText11
        '
        Me.VarText11.Location = New System.Drawing.Point(336, 218)
        Me.VarText11.Name = "VarText11"
        Me.VarText11.Size = New System.Drawing.Size(100, 22)
        Me.VarText11.TabIndex = 209
        '
        'VarText10
        '
        Me.VarText10.Location = New System.Drawing.Point(336, 188)
        Me.VarText10.Name = "VarText10"
        Me.VarText10.Size = New System.Drawing.Size(100, 22)
        Me.VarText10.TabIndex = 210
        '
        'VarText9
        '
        Me.VarText9.Location = New System.Drawing.Point(336, 158)
        Me.VarText9.Name = "VarText9"
        Me.VarText9.Size = New System.Drawing.Size(100, 22)
        Me.VarText9.TabIndex = 211
        '
        'VarButton12
        '
        Me.VarButton12.Location = New System.Drawing.Point(442, 248)
        Me.VarButton12.Name = "VarButton12"
        Me.VarButton12.Size = New System.Drawing.Size(100, 26)
        Me.VarButton12.TabIndex = 212
        Me.VarButton12.Text = "Not Used"
        Me.VarButton12.UseVisualStyleBackColor = True
        '
        'VarButton11
        '
        Me.VarButton11.Location = New System.Drawing.Point(442, 218)
        Me.VarButton11.Name = "VarButton11"
        Me.VarButton11.Size = New System.Drawing.Size(100, 26)
        Me.VarButton11.TabIndex = 213
        Me.VarButton11.Text = "Not Used"
        Me.VarButton11.UseVisualStyleBackColor = True
        '
        'VarButton10
        '
        Me.VarButton10.Location = New System.Drawing.Point(442, 188)
        Me.VarButton10.Name = "VarButton10"
        Me.VarButton10.Size = New System.Drawing.Size(100, 26)
        Me.VarButton10.TabIndex = 214
        Me.VarButton10.Text = "Not Used"
        Me.VarButton10.UseVisualStyleBackColor = True
        '
        'VarButton9
        '
        Me.VarButton9.Location = New System.Drawing.Point(442, 158)
        Me.VarButton9.Name = "VarButton9"
        Me.VarButton9.Size = New System.Drawing.Size(100, 26)
        Me.VarButton9.TabIndex = 215
        Me.VarButton9.Text = "Not Used"
        Me.VarButton9.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(114, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 216
        Me.Label5.Text = ""
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(8, 8)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(100, 26)
        Me.ExitButton.TabIndex = 217
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'NameTxtBx
        '
        Me.NameTxtBx.Location = New System.Drawing.Point(114, 8)
        Me.NameTxtBx.Name = "NameTxtBx"
        Me.NameTxtBx.Size = New System.Drawing.Size(100, 22)
        Me.NameTxtBx.TabIndex = 218
        '
        'F4TNamelbl
        '
        Me.F4TNamelbl.Location = New System.Drawing.Point(220, 8)
        Me.F4TNamelbl.Name = "F4TNamelbl"
        Me.F4TNamelbl.Size = New System.Drawing.Size(100, 20)
        Me.F4TNamelbl.TabIndex = 219
        Me.F4TNamelbl.Text = "F4 TName"
        '
        'EventsPage
        '
        Me.EventsPage.Controls.Add(Me.EventText8)
        Me.EventsPage.Controls.Add(Me.EventText7)
        Me.EventsPage.Controls.Add(Me.EventText6)
        Me.EventsPage.Controls.Add(Me.EventText5)
        Me.EventsPage.Controls.Add(Me.EventText4)
        Me.EventsPage.Controls.Add(Me.EventText3)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.OutButton8)
        Me.EventsPage.Controls.Add(Me.OutButton7)
        Me.EventsPage.Controls.Add(Me.OutButton6)
        Me.EventsPage.Controls.Add(Me.OutButton5)
        Me.EventsPage.Controls.Add(Me.OutButton4)
        Me.EventsPage.Controls.Add(Me.OutButton3)
        Me.EventsPage.Controls.Add(Me.OutButton2)
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Controls.Add(Me.ReadOnly8)
        Me.EventsPage.Controls.Add(Me.ReadOnly7)
        Me.EventsPage.Controls.Add(Me.ReadOnly6)
        Me.EventsPage.Controls.Add(Me.ReadOnly5)
        Me.EventsPage.Controls.Add(Me.ReadOnly4)
        Me.EventsPage.Controls.Add(Me.ReadOnly3)
        Me.EventsPage.Controls.Add(Me.ReadOnly2)
        Me.EventsPage.Controls.Add(Me.ReadOnly1)
        Me.EventsPage.Location = New System.Drawing.Point(4, 25)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Size = New System.Drawing.Size(778, 593)
        Me.EventsPage.TabIndex = 220
        Me.EventsPage.Text = "Event Outputs"
        Me.EventsPage.UseVisualStyleBackColor = True
        '
        'EventText8
        '
        Me.EventText8.Location = New System.Drawing.Point(8, 248)
        Me.EventText8.Name = "EventText8"
        Me.EventText8.Size = New System.Drawing.Size(100, 22)
        Me.EventText8.TabIndex = 221
        '
        'EventText7
        '
        Me.EventText7.Location = New System.Drawing.Point(8, 218)
        Me.EventText7.Name = "EventText7"
        Me.EventText7.Size = New System.Drawing.Size(100, 22)
        Me.EventText7.TabIndex = 222
        '
        'EventText6
        '
        Me.EventText6.Location = New System.Drawing.Point(8, 188)
        Me.EventText6.Name = "EventText6"
        Me.EventText6.Size = New System.Drawing.Size(100, 22)
        Me.EventText6.TabIndex = 223
        '
        'EventText5
        '
        Me.EventText5.Location = New System.Drawing.Point(8, 158)
        Me.EventText5.Name = "EventText5"
        Me.EventText5.Size = New System.Drawing.Size(100, 22)
        Me.EventText5.TabIndex = 224
        '
        'EventText4
        '
        Me.EventText4.Location = New System.Drawing.Point(8, 128)
        Me.EventText4.Name = "EventText4"
        Me.EventText4.Size = New System.Drawing.Size(100, 22)
        Me.EventText4.TabIndex = 225
        '
        'EventText3
        '
        Me.EventText3.Location = New System.Drawing.Point(8, 98)
        Me.EventText3.Name = "EventText3"
        Me.EventText3.Size = New System.Drawing.Size(100, 22)
        Me.EventText3.TabIndex = 226
        '
        'EventText2
        '
        Me.EventText2.Location = New System.Drawing.Point(8, 68)
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(100, 22)
        Me.EventText2.TabIndex = 227
        '
        'EventText1
        '
        Me.EventText1.Location = New System.Drawing.Point(8, 38)
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(100, 22)
        Me.EventText1.TabIndex = 228
        '
        'OutButton8
        '
        Me.OutButton8.Location = New System.Drawing.Point(114, 248)
        Me.OutButton8.Name = "OutButton8"
        Me.OutButton8.Size = New System.Drawing.Size(100, 26)
        Me.OutButton8.TabIndex = 229
        Me.OutButton8.Text = "Used"
        Me.OutButton8.UseVisualStyleBackColor = True
        '
        'OutButton7
        '
        Me.OutButton7.Location = New System.Drawing.Point(114, 218)
        Me.OutButton7.Name = "OutButton7"
        Me.OutButton7.Size = New System.Drawing.Size(100, 26)
        Me.OutButton7.TabIndex = 230
        Me.OutButton7.Text = "Used"
        Me.OutButton7.UseVisualStyleBackColor = True
        '
        'OutButton6
        '
        Me.OutButton6.Location = New System.Drawing.Point(114, 188)
        Me.OutButton6.Name = "OutButton6"
        Me.OutButton6.Size = New System.Drawing.Size(100, 26)
        Me.OutButton6.TabIndex = 231
        Me.OutButton6.Text = "Used"
        Me.OutButton6.UseVisualStyleBackColor = True
        '
        'OutButton5
        '
        Me.OutButton5.Location = New System.Drawing.Point(114, 158)
        Me.OutButton5.Name = "OutButton5"
        Me.OutButton5.Size = New System.Drawing.Size(100, 26)
        Me.OutButton5.TabIndex = 232
        Me.OutButton5.Text = "Used"
        Me.OutButton5.UseVisualStyleBackColor = True
        '
        'OutButton4
        '
        Me.OutButton4.Location = New System.Drawing.Point(114, 128)
        Me.OutButton4.Name = "OutButton4"
        Me.OutButton4.Size = New System.Drawing.Size(100, 26)
        Me.OutButton4.TabIndex = 233
        Me.OutButton4.Text = "Used"
        Me.OutButton4.UseVisualStyleBackColor = True
        '
        'OutButton3
        '
        Me.OutButton3.Location = New System.Drawing.Point(114, 98)
        Me.OutButton3.Name = "OutButton3"
        Me.OutButton3.Size = New System.Drawing.Size(100, 26)
        Me.OutButton3.TabIndex = 234
        Me.OutButton3.Text = "Used"
        Me.OutButton3.UseVisualStyleBackColor = True
        '
        'OutButton2
        '
        Me.OutButton2.Location = New System.Drawing.Point(114, 68)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(100, 26)
        Me.OutButton2.TabIndex = 235
        Me.OutButton2.Text = "Used"
        Me.OutButton2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 236
        Me.Label8.Text = "Event Output Name          Used            Read Only"
        '
        'OutButton1
        '
        Me.OutButton1.Location = New System.Drawing.Point(114, 38)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(100, 26)
        Me.OutButton1.TabIndex = 237
        Me.OutButton1.Text = "Used"
        Me.OutButton1.UseVisualStyleBackColor = True
        '
        'AnalogInPage
        '
        Me.AnalogInPage.Controls.Add(Me.Label3)
        Me.AnalogInPage.Controls.Add(Me.Label11)
        Me.AnalogInPage.Controls.Add(Me.Label17)
        Me.AnalogInPage.Controls.Add(Me.Label26)
        Me.AnalogInPage.Controls.Add(Me.Label27)
        Me.AnalogInPage.Controls.Add(Me.Label28)
        Me.AnalogInPage.Controls.Add(Me.Units64)
        Me.AnalogInPage.Controls.Add(Me.Units63)
        Me.AnalogInPage.Controls.Add(Me.Units62)
        Me.AnalogInPage.Controls.Add(Me.Units61)
        Me.AnalogInPage.Controls.Add(Me.Units54)
        Me.AnalogInPage.Controls.Add(Me.Units53)
        Me.AnalogInPage.Controls.Add(Me.Units52)
        Me.AnalogInPage.Controls.Add(Me.Units51)
        Me.AnalogInPage.Controls.Add(Me.Units44)
        Me.AnalogInPage.Controls.Add(Me.Units43)
        Me.AnalogInPage.Controls.Add(Me.Units42)
        Me.AnalogInPage.Controls.Add(Me.Units41)
        Me.AnalogInPage.Controls.Add(Me.Units34)
        Me.AnalogInPage.Controls.Add(Me.Units33)
        Me.AnalogInPage.Controls.Add(Me.Units32)
        Me.AnalogInPage.Controls.Add(Me.Units31)
        Me.AnalogInPage.Controls.Add(Me.Units24)
        Me.AnalogInPage.Controls.Add(Me.Units23)
        Me.AnalogInPage.Controls.Add(Me.Units22)
        Me.AnalogInPage.Controls.Add(Me.Units21)
        Me.AnalogInPage.Controls.Add(Me.Units14)
        Me.AnalogInPage.Controls.Add(Me.Units13)
        Me.AnalogInPage.Controls.Add(Me.Units12)
        Me.AnalogInPage.Controls.Add(Me.Units11)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx64)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx63)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx62)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx61)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx54)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx53)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx52)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx51)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx44)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx43)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx42)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx41)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx34)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx33)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx32)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx31)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx24)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx23)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx22)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx21)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx14)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx13)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx12)
        Me.AnalogInPage.Controls.Add(Me.SlotTxBx11)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx64)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx63)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx62)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx61)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx54)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx53)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx52)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx51)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx44)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx43)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx42)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx41)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx34)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx33)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx32)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx31)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx24)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx23)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx22)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx21)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx14)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx13)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx12)
        Me.AnalogInPage.Controls.Add(Me.Label29)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx11)
        Me.AnalogInPage.Controls.Add(Me.Label30)
        Me.AnalogInPage.Controls.Add(Me.AnalogScaleLbl)
        Me.AnalogInPage.Controls.Add(Me.AnalogScaleCmBx)
        Me.AnalogInPage.Location = New System.Drawing.Point(4, 25)
        Me.AnalogInPage.Name = "AnalogInPage"
        Me.AnalogInPage.Size = New System.Drawing.Size(778, 593)
        Me.AnalogInPage.TabIndex = 238
        Me.AnalogInPage.Text = "Analog Inputs"
        Me.AnalogInPage.UseVisualStyleBackColor = True
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.ConfigPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Controls.Add(Me.AnalogInPage)
        Me.SetupTab.Controls.Add(Me.VariablesPage)
        Me.SetupTab.Controls.Add(Me.Comms)
        Me.SetupTab.Location = New System.Drawing.Point(8, 44)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.Size = New System.Drawing.Size(786, 622)
        Me.SetupTab.TabIndex = 239
        '
        'ReadOnly8
        '
        Me.ReadOnly8.Location = New System.Drawing.Point(220, 248)
        Me.ReadOnly8.Name = "ReadOnly8"
        Me.ReadOnly8.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly8.TabIndex = 240
        Me.ReadOnly8.Text = "Read Only"
        '
        'ReadOnly7
        '
        Me.ReadOnly7.Location = New System.Drawing.Point(220, 218)
        Me.ReadOnly7.Name = "ReadOnly7"
        Me.ReadOnly7.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly7.TabIndex = 241
        Me.ReadOnly7.Text = "Read Only"
        '
        'ReadOnly6
        '
        Me.ReadOnly6.Location = New System.Drawing.Point(220, 188)
        Me.ReadOnly6.Name = "ReadOnly6"
        Me.ReadOnly6.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly6.TabIndex = 242
        Me.ReadOnly6.Text = "Read Only"
        '
        'ReadOnly5
        '
        Me.ReadOnly5.Location = New System.Drawing.Point(220, 158)
        Me.ReadOnly5.Name = "ReadOnly5"
        Me.ReadOnly5.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly5.TabIndex = 243
        Me.ReadOnly5.Text = "Read Only"
        '
        'ReadOnly4
        '
        Me.ReadOnly4.Location = New System.Drawing.Point(220, 128)
        Me.ReadOnly4.Name = "ReadOnly4"
        Me.ReadOnly4.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly4.TabIndex = 244
        Me.ReadOnly4.Text = "Read Only"
        '
        'ReadOnly3
        '
        Me.ReadOnly3.Location = New System.Drawing.Point(220, 98)
        Me.ReadOnly3.Name = "ReadOnly3"
        Me.ReadOnly3.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly3.TabIndex = 245
        Me.ReadOnly3.Text = "Read Only"
        '
        'ReadOnly2
        '
        Me.ReadOnly2.Location = New System.Drawing.Point(220, 68)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly2.TabIndex = 246
        Me.ReadOnly2.Text = "Read Only"
        '
        'ReadOnly1
        '
        Me.ReadOnly1.Location = New System.Drawing.Point(220, 38)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly1.TabIndex = 247
        Me.ReadOnly1.Text = "Read Only"
        '
        'IPAddrLbl
        '
        Me.IPAddrLbl.Location = New System.Drawing.Point(326, 8)
        Me.IPAddrLbl.Name = "IPAddrLbl"
        Me.IPAddrLbl.Size = New System.Drawing.Size(100, 20)
        Me.IPAddrLbl.TabIndex = 248
        Me.IPAddrLbl.Text = "IPAddr"
        '
        'EditLbl
        '
        Me.EditLbl.AutoSize = True
        Me.EditLbl.Location = New System.Drawing.Point(432, 8)
        Me.EditLbl.Name = "EditLbl"
        Me.EditLbl.TabIndex = 249
        Me.EditLbl.Text = "Edit Name Below If Desired!"
        '
        'VariablesPage
        '
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx12)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx9)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx8)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx11)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx10)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx7)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx6)
        Me.VariablesPage.Controls.Add(Me.ReadOnlyCkBx5)
        Me.VariablesPage.Controls.Add(Me.Var8Lbl)
        Me.VariablesPage.Controls.Add(Me.Var8Type)
        Me.VariablesPage.Controls.Add(Me.Var7Lbl)
        Me.VariablesPage.Controls.Add(Me.Var7Type)
        Me.VariablesPage.Controls.Add(Me.Var6Lbl)
        Me.VariablesPage.Controls.Add(Me.Var6Type)
        Me.VariablesPage.Controls.Add(Me.Var5Lbl)
        Me.VariablesPage.Controls.Add(Me.Var5Type)
        Me.VariablesPage.Controls.Add(Me.VarText8)
        Me.VariablesPage.Controls.Add(Me.VarText7)
        Me.VariablesPage.Controls.Add(Me.VarText6)
        Me.VariablesPage.Controls.Add(Me.VarText5)
        Me.VariablesPage.Controls.Add(Me.VarButton8)
        Me.VariablesPage.Controls.Add(Me.VarButton7)
        Me.VariablesPage.Controls.Add(Me.VarButton6)
        Me.VariablesPage.Controls.Add(Me.VarButton5)
        Me.VariablesPage.Controls.Add(Me.Var12Lbl)
        Me.VariablesPage.Controls.Add(Me.Var12Type)
        Me.VariablesPage.Controls.Add(Me.Var11Lbl)
        Me.VariablesPage.Controls.Add(Me.Var11Type)
        Me.VariablesPage.Controls.Add(Me.Var10Lbl)
        Me.VariablesPage.Controls.Add(Me.Var10Type)
        Me.VariablesPage.Controls.Add(Me.Var9Lbl)
        Me.VariablesPage.Controls.Add(Me.Var9Type)
        Me.VariablesPage.Controls.Add(Me.Label12)
        Me.VariablesPage.Controls.Add(Me.VarText12)
        Me.VariablesPage.Controls.Add(Me.VarText11)
        Me.VariablesPage.Controls.Add(Me.VarText10)
        Me.VariablesPage.Controls.Add(Me.VarText9)
        Me.VariablesPage.Controls.Add(Me.VarButton12)
        Me.VariablesPage.Controls.Add(Me.VarButton11)
        Me.VariablesPage.Controls.Add(Me.VarButton10)
        Me.VariablesPage.Controls.Add(Me.VarButton9)
        Me.VariablesPage.Controls.Add(Me.Label5)
        Me.VariablesPage.Location = New System.Drawing.Point(4, 25)
        Me.VariablesPage.Name = "VariablesPage"
        Me.VariablesPage.Size = New System.Drawing.Size(778, 593)
        Me.VariablesPage.TabIndex = 250
        Me.VariablesPage.Text = "Variables"
        Me.VariablesPage.UseVisualStyleBackColor = True
        '
        'Comms
        '
        Me.Comms.Controls.Add(Me.IPLbl4)
        Me.Comms.Controls.Add(Me.IPLbl5)
        Me.Comms.Controls.Add(Me.IPLbl6)
        Me.Comms.Controls.Add(Me.InfoLbl1)
        Me.Comms.Controls.Add(Me.IPLabelGrpBx)
        Me.Comms.Controls.Add(Me.SerialBtn)
        Me.Comms.Controls.Add(Me.ComLbl)
        Me.Comms.Controls.Add(Me.F4TInfoLbl)
        Me.Comms.Controls.Add(Me.ScanProgressBar)
        Me.Comms.Controls.Add(Me.Label1)
        Me.Comms.Controls.Add(Me.IPAddressLstBx)
        Me.Comms.Controls.Add(Me.ConnectLbl)
        Me.Comms.Controls.Add(Me.OrLbl)
        Me.Comms.Controls.Add(Me.ThumbsUpPxBx)
        Me.Comms.Controls.Add(Me.ScanLbl1)
        Me.Comms.Controls.Add(Me.IpInfoLbl)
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
        Me.Comms.Controls.Add(Me.IPLbl1)
        Me.Comms.Controls.Add(Me.IPlbl2)
        Me.Comms.Controls.Add(Me.IPLbl3)
        Me.Comms.Location = New System.Drawing.Point(4, 25)
        Me.Comms.Name = "Comms"
        Me.Comms.Size = New System.Drawing.Size(778, 593)
        Me.Comms.TabIndex = 251
        Me.Comms.Text = "Communications"
        Me.Comms.UseVisualStyleBackColor = True
        '
        'F4TInfoLbl
        '
        Me.F4TInfoLbl.Location = New System.Drawing.Point(326, 8)
        Me.F4TInfoLbl.Name = "F4TInfoLbl"
        Me.F4TInfoLbl.Size = New System.Drawing.Size(100, 20)
        Me.F4TInfoLbl.TabIndex = 252
        Me.F4TInfoLbl.Text = "F4 TInfo"
        '
        'ScanProgressBar
        '
        Me.ScanProgressBar.Location = New System.Drawing.Point(432, 8)
        Me.ScanProgressBar.Name = "ScanProgressBar"
        Me.ScanProgressBar.Size = New System.Drawing.Size(200, 20)
        Me.ScanProgressBar.TabIndex = 253
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(638, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 254
        Me.Label1.Text = ""
        '
        'IPAddressLstBx
        '
        Me.IPAddressLstBx.Location = New System.Drawing.Point(8, 40)
        Me.IPAddressLstBx.Name = "IPAddressLstBx"
        Me.IPAddressLstBx.Size = New System.Drawing.Size(150, 95)
        Me.IPAddressLstBx.TabIndex = 255
        '
        'ConnectLbl
        '
        Me.ConnectLbl.Location = New System.Drawing.Point(164, 40)
        Me.ConnectLbl.Name = "ConnectLbl"
        Me.ConnectLbl.Size = New System.Drawing.Size(100, 20)
        Me.ConnectLbl.TabIndex = 256
        Me.ConnectLbl.Text = "Connect"
        '
        'OrLbl
        '
        Me.OrLbl.Location = New System.Drawing.Point(270, 40)
        Me.OrLbl.Name = "OrLbl"
        Me.OrLbl.Size = New System.Drawing.Size(100, 20)
        Me.OrLbl.TabIndex = 257
        Me.OrLbl.Text = "OR"
        '
        'ThumbsUpPxBx
        '
        Me.ThumbsUpPxBx.Location = New System.Drawing.Point(376, 40)
        Me.ThumbsUpPxBx.Name = "ThumbsUpPxBx"
        Me.ThumbsUpPxBx.Size = New System.Drawing.Size(40, 40)
        Me.ThumbsUpPxBx.TabIndex = 258
        '
        'ScanLbl1
        '
        Me.ScanLbl1.AutoSize = True
        Me.ScanLbl1.Location = New System.Drawing.Point(422, 40)
        Me.ScanLbl1.Name = "ScanLbl1"
        Me.ScanLbl1.TabIndex = 259
        Me.ScanLbl1.Text = "Discovering F4T's On Local Network..."
        '
        'IpInfoLbl
        '
        Me.IpInfoLbl.Location = New System.Drawing.Point(528, 40)
        Me.IpInfoLbl.Name = "IpInfoLbl"
        Me.IpInfoLbl.Size = New System.Drawing.Size(100, 20)
        Me.IpInfoLbl.TabIndex = 260
        Me.IpInfoLbl.Text = "Ip Info"
        '
        'ModbusRTUCkBx
        '
        Me.ModbusRTUCkBx.Location = New System.Drawing.Point(634, 40)
        Me.ModbusRTUCkBx.Name = "ModbusRTUCkBx"
        Me.ModbusRTUCkBx.Size = New System.Drawing.Size(110, 22)
        Me.ModbusRTUCkBx.TabIndex = 261
        Me.ModbusRTUCkBx.Text = "Modbus RTU"
        '
        'CommsTitle
        '
        Me.CommsTitle.AutoSize = True
        Me.CommsTitle.Location = New System.Drawing.Point(8, 141)
        Me.CommsTitle.Name = "CommsTitle"
        Me.CommsTitle.TabIndex = 262
        Me.CommsTitle.Text = "Configure Ethernet Communications"
        '
        'BaudRateCmboBx
        '
        Me.BaudRateCmboBx.Location = New System.Drawing.Point(114, 141)
        Me.BaudRateCmboBx.Name = "BaudRateCmboBx"
        Me.BaudRateCmboBx.Size = New System.Drawing.Size(110, 24)
        Me.BaudRateCmboBx.TabIndex = 263
        '
        'SerialTitleLbl
        '
        Me.SerialTitleLbl.AutoSize = True
        Me.SerialTitleLbl.Location = New System.Drawing.Point(230, 141)
        Me.SerialTitleLbl.Name = "SerialTitleLbl"
        Me.SerialTitleLbl.TabIndex = 264
        Me.SerialTitleLbl.Text = "Configure Serial Communications"
        '
        'PCComLbl
        '
        Me.PCComLbl.AutoSize = True
        Me.PCComLbl.Location = New System.Drawing.Point(336, 141)
        Me.PCComLbl.Name = "PCComLbl"
        Me.PCComLbl.TabIndex = 265
        Me.PCComLbl.Text = "Select PC COM Port:"
        '
        'PortCmboBx
        '
        Me.PortCmboBx.Location = New System.Drawing.Point(442, 141)
        Me.PortCmboBx.Name = "PortCmboBx"
        Me.PortCmboBx.Size = New System.Drawing.Size(110, 24)
        Me.PortCmboBx.TabIndex = 266
        '
        'BaudRateLbl
        '
        Me.BaudRateLbl.Location = New System.Drawing.Point(558, 141)
        Me.BaudRateLbl.Name = "BaudRateLbl"
        Me.BaudRateLbl.Size = New System.Drawing.Size(100, 20)
        Me.BaudRateLbl.TabIndex = 267
        Me.BaudRateLbl.Text = "Select Baud Rate:"
        '
        'NetworkAddrBtn
        '
        Me.NetworkAddrBtn.Location = New System.Drawing.Point(664, 141)
        Me.NetworkAddrBtn.Name = "NetworkAddrBtn"
        Me.NetworkAddrBtn.Size = New System.Drawing.Size(100, 26)
        Me.NetworkAddrBtn.TabIndex = 268
        Me.NetworkAddrBtn.Text = "Network Addr"
        Me.NetworkAddrBtn.UseVisualStyleBackColor = True
        '
        'NetworkAddr
        '
        Me.NetworkAddr.Location = New System.Drawing.Point(8, 173)
        Me.NetworkAddr.Name = "NetworkAddr"
        Me.NetworkAddr.Size = New System.Drawing.Size(100, 20)
        Me.NetworkAddr.TabIndex = 269
        Me.NetworkAddr.Text = "Network Addr"
        '
        'InfoLbl
        '
        Me.InfoLbl.Location = New System.Drawing.Point(114, 173)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(100, 20)
        Me.InfoLbl.TabIndex = 270
        Me.InfoLbl.Text = "Info"
        '
        'IPaddressBtn
        '
        Me.IPaddressBtn.Location = New System.Drawing.Point(220, 173)
        Me.IPaddressBtn.Name = "IPaddressBtn"
        Me.IPaddressBtn.Size = New System.Drawing.Size(100, 26)
        Me.IPaddressBtn.TabIndex = 271
        Me.IPaddressBtn.Text = "IPaddress"
        Me.IPaddressBtn.UseVisualStyleBackColor = True
        '
        'IPLabel0
        '
        Me.IPLabel0.AutoSize = True
        Me.IPLabel0.Location = New System.Drawing.Point(326, 173)
        Me.IPLabel0.Name = "IPLabel0"
        Me.IPLabel0.TabIndex = 272
        Me.IPLabel0.Text = "Current F4T " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address to Add:"
        '
        'IPLabel
        '
        Me.IPLabel.Location = New System.Drawing.Point(432, 173)
        Me.IPLabel.Name = "IPLabel"
        Me.IPLabel.Size = New System.Drawing.Size(100, 20)
        Me.IPLabel.TabIndex = 273
        Me.IPLabel.Text = "IP"
        '
        'IPLbl1
        '
        Me.IPLbl1.Location = New System.Drawing.Point(8, 209)
        Me.IPLbl1.Name = "IPLbl1"
        Me.IPLbl1.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl1.TabIndex = 274
        Me.IPLbl1.Text = "IP 1"
        '
        'IPlbl2
        '
        Me.IPlbl2.Location = New System.Drawing.Point(8, 233)
        Me.IPlbl2.Name = "IPlbl2"
        Me.IPlbl2.Size = New System.Drawing.Size(100, 20)
        Me.IPlbl2.TabIndex = 275
        Me.IPlbl2.Text = "IP 2"
        '
        'IPLbl3
        '
        Me.IPLbl3.Location = New System.Drawing.Point(8, 257)
        Me.IPLbl3.Name = "IPLbl3"
        Me.IPLbl3.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl3.TabIndex = 276
        Me.IPLbl3.Text = "IP 3"
        '
        'Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(810, 680)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.NameTxtBx)
        Me.Controls.Add(Me.F4TNamelbl)
        Me.Controls.Add(Me.SetupTab)
        Me.Controls.Add(Me.IPAddrLbl)
        Me.Controls.Add(Me.EditLbl)
        Me.Name = "Setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F4T Setup"
        Me.ConfigPage.ResumeLayout(False)
        Me.ConfigPage.PerformLayout()
        Me.PVGpBx.ResumeLayout(False)
        Me.LimitGrpBx.ResumeLayout(False)
        Me.IPLabelGrpBx.ResumeLayout(False)
        Me.EventsPage.ResumeLayout(False)
        Me.EventsPage.PerformLayout()
        Me.AnalogInPage.ResumeLayout(False)
        Me.AnalogInPage.PerformLayout()
        Me.SetupTab.ResumeLayout(False)
        Me.VariablesPage.ResumeLayout(False)
        Me.Comms.ResumeLayout(False)
        Me.Comms.PerformLayout()
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
