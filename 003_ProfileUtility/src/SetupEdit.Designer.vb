Partial Class SetupEdit
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents OutButton1 As System.Windows.Forms.Button
    Friend WithEvents SetupTab As System.Windows.Forms.TabControl
    Friend WithEvents EventsPage As System.Windows.Forms.TabPage
    Friend WithEvents OutButton8 As System.Windows.Forms.Button
    Friend WithEvents OutButton7 As System.Windows.Forms.Button
    Friend WithEvents OutButton6 As System.Windows.Forms.Button
    Friend WithEvents OutButton5 As System.Windows.Forms.Button
    Friend WithEvents OutButton4 As System.Windows.Forms.Button
    Friend WithEvents OutButton3 As System.Windows.Forms.Button
    Friend WithEvents OutButton2 As System.Windows.Forms.Button
    Friend WithEvents SaveFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CancelBut As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents ReadOnly8 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly7 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly6 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly5 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly4 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly3 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly2 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly1 As System.Windows.Forms.CheckBox
    Friend WithEvents F4TNameTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents IOVariables As System.Windows.Forms.TabPage
    Friend WithEvents Var8Lbl As System.Windows.Forms.Label
    Friend WithEvents Var8Type As System.Windows.Forms.Button
    Friend WithEvents Var7Lbl As System.Windows.Forms.Label
    Friend WithEvents Var7Type As System.Windows.Forms.Button
    Friend WithEvents Var6Lbl As System.Windows.Forms.Label
    Friend WithEvents Var6Type As System.Windows.Forms.Button
    Friend WithEvents Var5Lbl As System.Windows.Forms.Label
    Friend WithEvents Var5Type As System.Windows.Forms.Button
    Friend WithEvents VarText8 As System.Windows.Forms.TextBox
    Friend WithEvents VarText7 As System.Windows.Forms.TextBox
    Friend WithEvents VarText6 As System.Windows.Forms.TextBox
    Friend WithEvents VarText5 As System.Windows.Forms.TextBox
    Friend WithEvents VarButton8 As System.Windows.Forms.Button
    Friend WithEvents VarButton7 As System.Windows.Forms.Button
    Friend WithEvents VarButton6 As System.Windows.Forms.Button
    Friend WithEvents VarButton5 As System.Windows.Forms.Button
    Friend WithEvents Var12Lbl As System.Windows.Forms.Label
    Friend WithEvents Var12Type As System.Windows.Forms.Button
    Friend WithEvents Var11Lbl As System.Windows.Forms.Label
    Friend WithEvents Var11Type As System.Windows.Forms.Button
    Friend WithEvents Var10Lbl As System.Windows.Forms.Label
    Friend WithEvents Var10Type As System.Windows.Forms.Button
    Friend WithEvents Var9Lbl As System.Windows.Forms.Label
    Friend WithEvents Var9Type As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents VarText12 As System.Windows.Forms.TextBox
    Friend WithEvents VarText11 As System.Windows.Forms.TextBox
    Friend WithEvents VarText10 As System.Windows.Forms.TextBox
    Friend WithEvents VarText9 As System.Windows.Forms.TextBox
    Friend WithEvents VarButton12 As System.Windows.Forms.Button
    Friend WithEvents VarButton11 As System.Windows.Forms.Button
    Friend WithEvents VarButton10 As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.VarButton9 = New System.Windows.Forms.Button()
        Me.ReadOnlyCkBx8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx7 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx5 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx12 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx9 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx11 = New System.Windows.Forms.CheckBox()
        Me.ReadOnlyCkBx10 = New System.Windows.Forms.CheckBox()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.ConfigPage = New System.Windows.Forms.TabPage()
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
        Me.CntLpNameLbl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LoopLbl1 = New System.Windows.Forms.Label()
        Me.LoopLbl2 = New System.Windows.Forms.Label()
        Me.LoopLbl3 = New System.Windows.Forms.Label()
        Me.LoopLbl4 = New System.Windows.Forms.Label()
        Me.AnalogInPage = New System.Windows.Forms.TabPage()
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SlotCkBx11 = New System.Windows.Forms.CheckBox()
        Me.ProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.SPLbl1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SPLbl2 = New System.Windows.Forms.Label()
        Me.SPLbl4 = New System.Windows.Forms.Label()
        Me.SPLbl3 = New System.Windows.Forms.Label()
        Me.PVGpBx = New System.Windows.Forms.GroupBox()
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
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ChamberLbl = New System.Windows.Forms.Label()
        Me.ChamberLstBx = New System.Windows.Forms.ListBox()
        Me.F4TScanTimer = New System.Windows.Forms.Timer(Me.components)
        Me.Label30 = New System.Windows.Forms.Label()
        Me.LimitGrpBx = New System.Windows.Forms.GroupBox()
        Me.LimitTxBx2 = New System.Windows.Forms.TextBox()
        Me.LimitLbl2 = New System.Windows.Forms.Label()
        Me.LimitTxBx1 = New System.Windows.Forms.TextBox()
        Me.LimitLbl1 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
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
        Me.Label17 = New System.Windows.Forms.Label()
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
        Me.PVInfoLbl = New System.Windows.Forms.Label()
        Me.PV2UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.PV1UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.ProfileLbl2 = New System.Windows.Forms.Label()
        Me.ProfileLbl1 = New System.Windows.Forms.Label()
        Me.LP4CkBx = New System.Windows.Forms.CheckBox()
        Me.LP3CkBx = New System.Windows.Forms.CheckBox()
        Me.LP2CkBx = New System.Windows.Forms.CheckBox()
        Me.LP1CkBx = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CntrlUnitLbl4 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl3 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl2 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DigitalInTxBx4 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx3 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx2 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx1 = New System.Windows.Forms.TextBox()
        Me.InputStateLbl4 = New System.Windows.Forms.Label()
        Me.InputStateLbl3 = New System.Windows.Forms.Label()
        Me.InputStateLbl2 = New System.Windows.Forms.Label()
        Me.InputStateLbl1 = New System.Windows.Forms.Label()
        Me.PV4UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.PV3UnitsTxBx = New System.Windows.Forms.TextBox()
        Me.ProfileLbl4 = New System.Windows.Forms.Label()
        Me.ProfileLbl3 = New System.Windows.Forms.Label()
        Me.AnalogScLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.AnalogScaleLbl = New System.Windows.Forms.Label()
        Me.AnalogScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.OutButton8 = New System.Windows.Forms.Button()
        Me.OutButton7 = New System.Windows.Forms.Button()
        Me.OutButton6 = New System.Windows.Forms.Button()
        Me.OutButton5 = New System.Windows.Forms.Button()
        Me.OutButton4 = New System.Windows.Forms.Button()
        Me.OutButton3 = New System.Windows.Forms.Button()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFD = New System.Windows.Forms.OpenFileDialog()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.ReadOnly8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly7 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly5 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly4 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly3 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.F4TNameTxtBx = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.IOVariables = New System.Windows.Forms.TabPage()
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
        Me.ConfigPage.SuspendLayout()
        Me.AnalogInPage.SuspendLayout()
        Me.PVGpBx.SuspendLayout()
        Me.LimitGrpBx.SuspendLayout()
        Me.SetupTab.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.IOVariables.SuspendLayout()
        Me.SuspendLayout()
        '
        'VarButton9
        '
        Me.VarButton9.Location = New System.Drawing.Point(80, 170)
        Me.VarButton9.Name = "VarButton9"
        Me.VarButton9.Size = New System.Drawing.Size(100, 26)
        Me.VarButton9.TabIndex = 0
        Me.VarButton9.Text = "Not Used"
        Me.VarButton9.UseVisualStyleBackColor = True
        '
        'ReadOnlyCkBx8
        '
        Me.ReadOnlyCkBx8.Location = New System.Drawing.Point(460, 138)
        Me.ReadOnlyCkBx8.Name = "ReadOnlyCkBx8"
        Me.ReadOnlyCkBx8.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx8.TabIndex = 1
        Me.ReadOnlyCkBx8.Text = "Read Only"
        '
        'ReadOnlyCkBx7
        '
        Me.ReadOnlyCkBx7.Location = New System.Drawing.Point(460, 104)
        Me.ReadOnlyCkBx7.Name = "ReadOnlyCkBx7"
        Me.ReadOnlyCkBx7.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx7.TabIndex = 2
        Me.ReadOnlyCkBx7.Text = "Read Only"
        '
        'ReadOnlyCkBx6
        '
        Me.ReadOnlyCkBx6.Location = New System.Drawing.Point(460, 70)
        Me.ReadOnlyCkBx6.Name = "ReadOnlyCkBx6"
        Me.ReadOnlyCkBx6.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx6.TabIndex = 3
        Me.ReadOnlyCkBx6.Text = "Read Only"
        '
        'ReadOnlyCkBx5
        '
        Me.ReadOnlyCkBx5.Location = New System.Drawing.Point(460, 36)
        Me.ReadOnlyCkBx5.Name = "ReadOnlyCkBx5"
        Me.ReadOnlyCkBx5.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx5.TabIndex = 4
        Me.ReadOnlyCkBx5.Text = "Read Only"
        '
        'ReadOnlyCkBx12
        '
        Me.ReadOnlyCkBx12.Location = New System.Drawing.Point(460, 274)
        Me.ReadOnlyCkBx12.Name = "ReadOnlyCkBx12"
        Me.ReadOnlyCkBx12.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx12.TabIndex = 5
        Me.ReadOnlyCkBx12.Text = "Read Only"
        '
        'ReadOnlyCkBx9
        '
        Me.ReadOnlyCkBx9.Location = New System.Drawing.Point(460, 172)
        Me.ReadOnlyCkBx9.Name = "ReadOnlyCkBx9"
        Me.ReadOnlyCkBx9.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx9.TabIndex = 6
        Me.ReadOnlyCkBx9.Text = "Read Only"
        '
        'ReadOnlyCkBx11
        '
        Me.ReadOnlyCkBx11.Location = New System.Drawing.Point(460, 240)
        Me.ReadOnlyCkBx11.Name = "ReadOnlyCkBx11"
        Me.ReadOnlyCkBx11.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx11.TabIndex = 7
        Me.ReadOnlyCkBx11.Text = "Read Only"
        '
        'ReadOnlyCkBx10
        '
        Me.ReadOnlyCkBx10.Location = New System.Drawing.Point(460, 206)
        Me.ReadOnlyCkBx10.Name = "ReadOnlyCkBx10"
        Me.ReadOnlyCkBx10.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnlyCkBx10.TabIndex = 8
        Me.ReadOnlyCkBx10.Text = "Read Only"
        '
        'EventText1
        '
        Me.EventText1.Location = New System.Drawing.Point(8, 34)
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(160, 22)
        Me.EventText1.TabIndex = 9
        '
        'ConfigPage
        '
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
        Me.ConfigPage.Controls.Add(Me.CntLpNameLbl)
        Me.ConfigPage.Controls.Add(Me.Label7)
        Me.ConfigPage.Controls.Add(Me.LoopLbl1)
        Me.ConfigPage.Controls.Add(Me.LoopLbl2)
        Me.ConfigPage.Controls.Add(Me.LoopLbl3)
        Me.ConfigPage.Controls.Add(Me.LoopLbl4)
        Me.ConfigPage.Controls.Add(Me.ProfileCkBx)
        Me.ConfigPage.Controls.Add(Me.SPLbl1)
        Me.ConfigPage.Controls.Add(Me.Label6)
        Me.ConfigPage.Controls.Add(Me.Label10)
        Me.ConfigPage.Controls.Add(Me.Label4)
        Me.ConfigPage.Controls.Add(Me.Label2)
        Me.ConfigPage.Controls.Add(Me.SPLbl2)
        Me.ConfigPage.Controls.Add(Me.SPLbl4)
        Me.ConfigPage.Controls.Add(Me.SPLbl3)
        Me.ConfigPage.Controls.Add(Me.PVGpBx)
        Me.ConfigPage.Controls.Add(Me.ChamberLbl)
        Me.ConfigPage.Controls.Add(Me.ChamberLstBx)
        Me.ConfigPage.Controls.Add(Me.LimitGrpBx)
        Me.ConfigPage.Controls.Add(Me.PVInfoLbl)
        Me.ConfigPage.Controls.Add(Me.PV2UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.PV1UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl2)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl1)
        Me.ConfigPage.Controls.Add(Me.LP4CkBx)
        Me.ConfigPage.Controls.Add(Me.LP3CkBx)
        Me.ConfigPage.Controls.Add(Me.LP2CkBx)
        Me.ConfigPage.Controls.Add(Me.LP1CkBx)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl4)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl3)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl2)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl1)
        Me.ConfigPage.Controls.Add(Me.Label1)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx4)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx3)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx2)
        Me.ConfigPage.Controls.Add(Me.DigitalInTxBx1)
        Me.ConfigPage.Controls.Add(Me.InputStateLbl4)
        Me.ConfigPage.Controls.Add(Me.InputStateLbl3)
        Me.ConfigPage.Controls.Add(Me.InputStateLbl2)
        Me.ConfigPage.Controls.Add(Me.InputStateLbl1)
        Me.ConfigPage.Controls.Add(Me.PV4UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.PV3UnitsTxBx)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl4)
        Me.ConfigPage.Controls.Add(Me.ProfileLbl3)
        Me.ConfigPage.Controls.Add(Me.AnalogScLbl)
        Me.ConfigPage.Controls.Add(Me.InputScaleCmBx)
        Me.ConfigPage.Location = New System.Drawing.Point(4, 25)
        Me.ConfigPage.Name = "ConfigPage"
        Me.ConfigPage.Size = New System.Drawing.Size(768, 621)
        Me.ConfigPage.TabIndex = 10
        Me.ConfigPage.Text = "Configuration"
        Me.ConfigPage.UseVisualStyleBackColor = True
        '
        'InnerTxBx2
        '
        Me.InnerTxBx2.Location = New System.Drawing.Point(316, 194)
        Me.InnerTxBx2.Name = "InnerTxBx2"
        Me.InnerTxBx2.Size = New System.Drawing.Size(120, 22)
        Me.InnerTxBx2.TabIndex = 11
        '
        'InnerTxBx1
        '
        Me.InnerTxBx1.Location = New System.Drawing.Point(316, 150)
        Me.InnerTxBx1.Name = "InnerTxBx1"
        Me.InnerTxBx1.Size = New System.Drawing.Size(120, 22)
        Me.InnerTxBx1.TabIndex = 12
        '
        'LPBtn4
        '
        Me.LPBtn4.Location = New System.Drawing.Point(8, 280)
        Me.LPBtn4.Name = "LPBtn4"
        Me.LPBtn4.Size = New System.Drawing.Size(60, 26)
        Me.LPBtn4.TabIndex = 13
        Me.LPBtn4.Text = "NO"
        Me.LPBtn4.UseVisualStyleBackColor = True
        '
        'CntrlTxBx4
        '
        Me.CntrlTxBx4.Location = New System.Drawing.Point(190, 282)
        Me.CntrlTxBx4.Name = "CntrlTxBx4"
        Me.CntrlTxBx4.Size = New System.Drawing.Size(120, 22)
        Me.CntrlTxBx4.TabIndex = 14
        '
        'LPBtn3
        '
        Me.LPBtn3.Location = New System.Drawing.Point(8, 236)
        Me.LPBtn3.Name = "LPBtn3"
        Me.LPBtn3.Size = New System.Drawing.Size(60, 26)
        Me.LPBtn3.TabIndex = 15
        Me.LPBtn3.Text = "NO"
        Me.LPBtn3.UseVisualStyleBackColor = True
        '
        'LPBtn2
        '
        Me.LPBtn2.Location = New System.Drawing.Point(8, 192)
        Me.LPBtn2.Name = "LPBtn2"
        Me.LPBtn2.Size = New System.Drawing.Size(60, 26)
        Me.LPBtn2.TabIndex = 16
        Me.LPBtn2.Text = "NO"
        Me.LPBtn2.UseVisualStyleBackColor = True
        '
        'LPBtn1
        '
        Me.LPBtn1.Location = New System.Drawing.Point(8, 148)
        Me.LPBtn1.Name = "LPBtn1"
        Me.LPBtn1.Size = New System.Drawing.Size(60, 26)
        Me.LPBtn1.TabIndex = 17
        Me.LPBtn1.Text = "NO"
        Me.LPBtn1.UseVisualStyleBackColor = True
        '
        'F4TPartNumLbl
        '
        Me.F4TPartNumLbl.Location = New System.Drawing.Point(122, 10)
        Me.F4TPartNumLbl.Name = "F4TPartNumLbl"
        Me.F4TPartNumLbl.Size = New System.Drawing.Size(150, 20)
        Me.F4TPartNumLbl.TabIndex = 18
        Me.F4TPartNumLbl.Text = "----"
        '
        'CntrlTxBx3
        '
        Me.CntrlTxBx3.Location = New System.Drawing.Point(190, 238)
        Me.CntrlTxBx3.Name = "CntrlTxBx3"
        Me.CntrlTxBx3.Size = New System.Drawing.Size(120, 22)
        Me.CntrlTxBx3.TabIndex = 19
        '
        'CntrlTxBx2
        '
        Me.CntrlTxBx2.Location = New System.Drawing.Point(190, 194)
        Me.CntrlTxBx2.Name = "CntrlTxBx2"
        Me.CntrlTxBx2.Size = New System.Drawing.Size(120, 22)
        Me.CntrlTxBx2.TabIndex = 20
        '
        'CntrlTxBx1
        '
        Me.CntrlTxBx1.Location = New System.Drawing.Point(190, 150)
        Me.CntrlTxBx1.Name = "CntrlTxBx1"
        Me.CntrlTxBx1.Size = New System.Drawing.Size(120, 22)
        Me.CntrlTxBx1.TabIndex = 21
        '
        'CntLpNameLbl
        '
        Me.CntLpNameLbl.Location = New System.Drawing.Point(190, 124)
        Me.CntLpNameLbl.Name = "CntLpNameLbl"
        Me.CntLpNameLbl.Size = New System.Drawing.Size(120, 20)
        Me.CntLpNameLbl.TabIndex = 22
        Me.CntLpNameLbl.Text = "Loop Name"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 124)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 20)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Used"
        '
        'LoopLbl1
        '
        Me.LoopLbl1.Location = New System.Drawing.Point(74, 152)
        Me.LoopLbl1.Name = "LoopLbl1"
        Me.LoopLbl1.Size = New System.Drawing.Size(112, 34)
        Me.LoopLbl1.TabIndex = 24
        Me.LoopLbl1.Text = "Loop 1"
        '
        'LoopLbl2
        '
        Me.LoopLbl2.Location = New System.Drawing.Point(74, 196)
        Me.LoopLbl2.Name = "LoopLbl2"
        Me.LoopLbl2.Size = New System.Drawing.Size(112, 34)
        Me.LoopLbl2.TabIndex = 25
        Me.LoopLbl2.Text = "Loop 2"
        '
        'LoopLbl3
        '
        Me.LoopLbl3.Location = New System.Drawing.Point(74, 240)
        Me.LoopLbl3.Name = "LoopLbl3"
        Me.LoopLbl3.Size = New System.Drawing.Size(112, 34)
        Me.LoopLbl3.TabIndex = 26
        Me.LoopLbl3.Text = "Loop 3"
        '
        'LoopLbl4
        '
        Me.LoopLbl4.Location = New System.Drawing.Point(74, 284)
        Me.LoopLbl4.Name = "LoopLbl4"
        Me.LoopLbl4.Size = New System.Drawing.Size(112, 34)
        Me.LoopLbl4.TabIndex = 27
        Me.LoopLbl4.Text = "Loop 4"
        '
        'AnalogInPage
        '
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
        Me.AnalogInPage.Controls.Add(Me.Label5)
        Me.AnalogInPage.Controls.Add(Me.SlotCkBx11)
        Me.AnalogInPage.Controls.Add(Me.Label30)
        Me.AnalogInPage.Controls.Add(Me.Label28)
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
        Me.AnalogInPage.Controls.Add(Me.Label17)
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
        Me.AnalogInPage.Controls.Add(Me.Label26)
        Me.AnalogInPage.Controls.Add(Me.AnalogScaleLbl)
        Me.AnalogInPage.Controls.Add(Me.AnalogScaleCmBx)
        Me.AnalogInPage.Location = New System.Drawing.Point(4, 25)
        Me.AnalogInPage.Name = "AnalogInPage"
        Me.AnalogInPage.Size = New System.Drawing.Size(768, 621)
        Me.AnalogInPage.TabIndex = 28
        Me.AnalogInPage.Text = "Analog Inputs"
        Me.AnalogInPage.UseVisualStyleBackColor = True
        '
        'SlotTxBx64
        '
        Me.SlotTxBx64.Location = New System.Drawing.Point(512, 320)
        Me.SlotTxBx64.Name = "SlotTxBx64"
        Me.SlotTxBx64.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx64.TabIndex = 29
        '
        'SlotTxBx63
        '
        Me.SlotTxBx63.Location = New System.Drawing.Point(512, 294)
        Me.SlotTxBx63.Name = "SlotTxBx63"
        Me.SlotTxBx63.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx63.TabIndex = 30
        '
        'SlotTxBx62
        '
        Me.SlotTxBx62.Location = New System.Drawing.Point(512, 268)
        Me.SlotTxBx62.Name = "SlotTxBx62"
        Me.SlotTxBx62.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx62.TabIndex = 31
        '
        'SlotTxBx61
        '
        Me.SlotTxBx61.Location = New System.Drawing.Point(512, 242)
        Me.SlotTxBx61.Name = "SlotTxBx61"
        Me.SlotTxBx61.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx61.TabIndex = 32
        '
        'SlotTxBx54
        '
        Me.SlotTxBx54.Location = New System.Drawing.Point(512, 216)
        Me.SlotTxBx54.Name = "SlotTxBx54"
        Me.SlotTxBx54.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx54.TabIndex = 33
        '
        'SlotTxBx53
        '
        Me.SlotTxBx53.Location = New System.Drawing.Point(512, 190)
        Me.SlotTxBx53.Name = "SlotTxBx53"
        Me.SlotTxBx53.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx53.TabIndex = 34
        '
        'SlotTxBx52
        '
        Me.SlotTxBx52.Location = New System.Drawing.Point(512, 164)
        Me.SlotTxBx52.Name = "SlotTxBx52"
        Me.SlotTxBx52.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx52.TabIndex = 35
        '
        'SlotTxBx51
        '
        Me.SlotTxBx51.Location = New System.Drawing.Point(512, 138)
        Me.SlotTxBx51.Name = "SlotTxBx51"
        Me.SlotTxBx51.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx51.TabIndex = 36
        '
        'SlotTxBx44
        '
        Me.SlotTxBx44.Location = New System.Drawing.Point(512, 112)
        Me.SlotTxBx44.Name = "SlotTxBx44"
        Me.SlotTxBx44.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx44.TabIndex = 37
        '
        'SlotTxBx43
        '
        Me.SlotTxBx43.Location = New System.Drawing.Point(512, 86)
        Me.SlotTxBx43.Name = "SlotTxBx43"
        Me.SlotTxBx43.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx43.TabIndex = 38
        '
        'SlotTxBx42
        '
        Me.SlotTxBx42.Location = New System.Drawing.Point(512, 60)
        Me.SlotTxBx42.Name = "SlotTxBx42"
        Me.SlotTxBx42.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx42.TabIndex = 39
        '
        'SlotTxBx41
        '
        Me.SlotTxBx41.Location = New System.Drawing.Point(512, 34)
        Me.SlotTxBx41.Name = "SlotTxBx41"
        Me.SlotTxBx41.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx41.TabIndex = 40
        '
        'SlotTxBx34
        '
        Me.SlotTxBx34.Location = New System.Drawing.Point(130, 320)
        Me.SlotTxBx34.Name = "SlotTxBx34"
        Me.SlotTxBx34.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx34.TabIndex = 41
        '
        'SlotTxBx33
        '
        Me.SlotTxBx33.Location = New System.Drawing.Point(130, 294)
        Me.SlotTxBx33.Name = "SlotTxBx33"
        Me.SlotTxBx33.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx33.TabIndex = 42
        '
        'SlotTxBx32
        '
        Me.SlotTxBx32.Location = New System.Drawing.Point(130, 268)
        Me.SlotTxBx32.Name = "SlotTxBx32"
        Me.SlotTxBx32.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx32.TabIndex = 43
        '
        'SlotTxBx31
        '
        Me.SlotTxBx31.Location = New System.Drawing.Point(130, 242)
        Me.SlotTxBx31.Name = "SlotTxBx31"
        Me.SlotTxBx31.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx31.TabIndex = 44
        '
        'SlotTxBx24
        '
        Me.SlotTxBx24.Location = New System.Drawing.Point(130, 216)
        Me.SlotTxBx24.Name = "SlotTxBx24"
        Me.SlotTxBx24.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx24.TabIndex = 45
        '
        'SlotTxBx23
        '
        Me.SlotTxBx23.Location = New System.Drawing.Point(130, 190)
        Me.SlotTxBx23.Name = "SlotTxBx23"
        Me.SlotTxBx23.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx23.TabIndex = 46
        '
        'SlotTxBx22
        '
        Me.SlotTxBx22.Location = New System.Drawing.Point(130, 164)
        Me.SlotTxBx22.Name = "SlotTxBx22"
        Me.SlotTxBx22.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx22.TabIndex = 47
        '
        'SlotTxBx21
        '
        Me.SlotTxBx21.Location = New System.Drawing.Point(130, 138)
        Me.SlotTxBx21.Name = "SlotTxBx21"
        Me.SlotTxBx21.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx21.TabIndex = 48
        '
        'SlotTxBx14
        '
        Me.SlotTxBx14.Location = New System.Drawing.Point(130, 112)
        Me.SlotTxBx14.Name = "SlotTxBx14"
        Me.SlotTxBx14.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx14.TabIndex = 49
        '
        'SlotTxBx13
        '
        Me.SlotTxBx13.Location = New System.Drawing.Point(130, 86)
        Me.SlotTxBx13.Name = "SlotTxBx13"
        Me.SlotTxBx13.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx13.TabIndex = 50
        '
        'SlotTxBx12
        '
        Me.SlotTxBx12.Location = New System.Drawing.Point(130, 60)
        Me.SlotTxBx12.Name = "SlotTxBx12"
        Me.SlotTxBx12.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx12.TabIndex = 51
        '
        'SlotTxBx11
        '
        Me.SlotTxBx11.Location = New System.Drawing.Point(130, 34)
        Me.SlotTxBx11.Name = "SlotTxBx11"
        Me.SlotTxBx11.Size = New System.Drawing.Size(130, 22)
        Me.SlotTxBx11.TabIndex = 52
        '
        'SlotCkBx64
        '
        Me.SlotCkBx64.Location = New System.Drawing.Point(390, 320)
        Me.SlotCkBx64.Name = "SlotCkBx64"
        Me.SlotCkBx64.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx64.TabIndex = 53
        Me.SlotCkBx64.Text = "Slot 6 Input 4"
        '
        'SlotCkBx63
        '
        Me.SlotCkBx63.Location = New System.Drawing.Point(390, 294)
        Me.SlotCkBx63.Name = "SlotCkBx63"
        Me.SlotCkBx63.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx63.TabIndex = 54
        Me.SlotCkBx63.Text = "Slot 6 Input 3"
        '
        'SlotCkBx62
        '
        Me.SlotCkBx62.Location = New System.Drawing.Point(390, 268)
        Me.SlotCkBx62.Name = "SlotCkBx62"
        Me.SlotCkBx62.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx62.TabIndex = 55
        Me.SlotCkBx62.Text = "Slot 6 Input 2"
        '
        'SlotCkBx61
        '
        Me.SlotCkBx61.Location = New System.Drawing.Point(390, 242)
        Me.SlotCkBx61.Name = "SlotCkBx61"
        Me.SlotCkBx61.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx61.TabIndex = 56
        Me.SlotCkBx61.Text = "Slot 6 Input 1"
        '
        'SlotCkBx54
        '
        Me.SlotCkBx54.Location = New System.Drawing.Point(390, 216)
        Me.SlotCkBx54.Name = "SlotCkBx54"
        Me.SlotCkBx54.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx54.TabIndex = 57
        Me.SlotCkBx54.Text = "Slot 5 Input 4"
        '
        'SlotCkBx53
        '
        Me.SlotCkBx53.Location = New System.Drawing.Point(390, 190)
        Me.SlotCkBx53.Name = "SlotCkBx53"
        Me.SlotCkBx53.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx53.TabIndex = 58
        Me.SlotCkBx53.Text = "Slot 5 Input 3"
        '
        'SlotCkBx52
        '
        Me.SlotCkBx52.Location = New System.Drawing.Point(390, 164)
        Me.SlotCkBx52.Name = "SlotCkBx52"
        Me.SlotCkBx52.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx52.TabIndex = 59
        Me.SlotCkBx52.Text = "Slot 5 Input 2"
        '
        'SlotCkBx51
        '
        Me.SlotCkBx51.Location = New System.Drawing.Point(390, 138)
        Me.SlotCkBx51.Name = "SlotCkBx51"
        Me.SlotCkBx51.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx51.TabIndex = 60
        Me.SlotCkBx51.Text = "Slot 5 Input 1"
        '
        'SlotCkBx44
        '
        Me.SlotCkBx44.Location = New System.Drawing.Point(390, 112)
        Me.SlotCkBx44.Name = "SlotCkBx44"
        Me.SlotCkBx44.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx44.TabIndex = 61
        Me.SlotCkBx44.Text = "Slot 4 Input 4"
        '
        'SlotCkBx43
        '
        Me.SlotCkBx43.Location = New System.Drawing.Point(390, 86)
        Me.SlotCkBx43.Name = "SlotCkBx43"
        Me.SlotCkBx43.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx43.TabIndex = 62
        Me.SlotCkBx43.Text = "Slot 4 Input 3"
        '
        'SlotCkBx42
        '
        Me.SlotCkBx42.Location = New System.Drawing.Point(390, 60)
        Me.SlotCkBx42.Name = "SlotCkBx42"
        Me.SlotCkBx42.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx42.TabIndex = 63
        Me.SlotCkBx42.Text = "Slot 4 Input 2"
        '
        'SlotCkBx41
        '
        Me.SlotCkBx41.Location = New System.Drawing.Point(390, 34)
        Me.SlotCkBx41.Name = "SlotCkBx41"
        Me.SlotCkBx41.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx41.TabIndex = 64
        Me.SlotCkBx41.Text = "Slot 4 Input 1"
        '
        'SlotCkBx34
        '
        Me.SlotCkBx34.Location = New System.Drawing.Point(8, 320)
        Me.SlotCkBx34.Name = "SlotCkBx34"
        Me.SlotCkBx34.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx34.TabIndex = 65
        Me.SlotCkBx34.Text = "Slot 3 Input 4"
        '
        'SlotCkBx33
        '
        Me.SlotCkBx33.Location = New System.Drawing.Point(8, 294)
        Me.SlotCkBx33.Name = "SlotCkBx33"
        Me.SlotCkBx33.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx33.TabIndex = 66
        Me.SlotCkBx33.Text = "Slot 3 Input 3"
        '
        'SlotCkBx32
        '
        Me.SlotCkBx32.Location = New System.Drawing.Point(8, 268)
        Me.SlotCkBx32.Name = "SlotCkBx32"
        Me.SlotCkBx32.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx32.TabIndex = 67
        Me.SlotCkBx32.Text = "Slot 3 Input 2"
        '
        'SlotCkBx31
        '
        Me.SlotCkBx31.Location = New System.Drawing.Point(8, 242)
        Me.SlotCkBx31.Name = "SlotCkBx31"
        Me.SlotCkBx31.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx31.TabIndex = 68
        Me.SlotCkBx31.Text = "Slot 3 Input 1"
        '
        'SlotCkBx24
        '
        Me.SlotCkBx24.Location = New System.Drawing.Point(8, 216)
        Me.SlotCkBx24.Name = "SlotCkBx24"
        Me.SlotCkBx24.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx24.TabIndex = 69
        Me.SlotCkBx24.Text = "Slot 2 Input 4"
        '
        'SlotCkBx23
        '
        Me.SlotCkBx23.Location = New System.Drawing.Point(8, 190)
        Me.SlotCkBx23.Name = "SlotCkBx23"
        Me.SlotCkBx23.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx23.TabIndex = 70
        Me.SlotCkBx23.Text = "Slot 2 Input 3"
        '
        'SlotCkBx22
        '
        Me.SlotCkBx22.Location = New System.Drawing.Point(8, 164)
        Me.SlotCkBx22.Name = "SlotCkBx22"
        Me.SlotCkBx22.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx22.TabIndex = 71
        Me.SlotCkBx22.Text = "Slot 2 Input 2"
        '
        'SlotCkBx21
        '
        Me.SlotCkBx21.Location = New System.Drawing.Point(8, 138)
        Me.SlotCkBx21.Name = "SlotCkBx21"
        Me.SlotCkBx21.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx21.TabIndex = 72
        Me.SlotCkBx21.Text = "Slot 2 Input 1"
        '
        'SlotCkBx14
        '
        Me.SlotCkBx14.Location = New System.Drawing.Point(8, 112)
        Me.SlotCkBx14.Name = "SlotCkBx14"
        Me.SlotCkBx14.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx14.TabIndex = 73
        Me.SlotCkBx14.Text = "Slot 1 Input 4"
        '
        'SlotCkBx13
        '
        Me.SlotCkBx13.Location = New System.Drawing.Point(8, 86)
        Me.SlotCkBx13.Name = "SlotCkBx13"
        Me.SlotCkBx13.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx13.TabIndex = 74
        Me.SlotCkBx13.Text = "Slot 1 Input 3"
        '
        'SlotCkBx12
        '
        Me.SlotCkBx12.Location = New System.Drawing.Point(8, 60)
        Me.SlotCkBx12.Name = "SlotCkBx12"
        Me.SlotCkBx12.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx12.TabIndex = 75
        Me.SlotCkBx12.Text = "Slot 1 Input 2"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(130, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 20)
        Me.Label5.TabIndex = 76
        Me.Label5.Text = "Input Name"
        '
        'SlotCkBx11
        '
        Me.SlotCkBx11.Location = New System.Drawing.Point(8, 34)
        Me.SlotCkBx11.Name = "SlotCkBx11"
        Me.SlotCkBx11.Size = New System.Drawing.Size(120, 22)
        Me.SlotCkBx11.TabIndex = 77
        Me.SlotCkBx11.Text = "Slot 1 Input 1"
        '
        'ProfileCkBx
        '
        Me.ProfileCkBx.Location = New System.Drawing.Point(500, 8)
        Me.ProfileCkBx.Name = "ProfileCkBx"
        Me.ProfileCkBx.Size = New System.Drawing.Size(260, 22)
        Me.ProfileCkBx.TabIndex = 78
        Me.ProfileCkBx.Text = "Profiles Used in F4T Controller"
        '
        'SPLbl1
        '
        Me.SPLbl1.Location = New System.Drawing.Point(560, 148)
        Me.SPLbl1.Name = "SPLbl1"
        Me.SPLbl1.Size = New System.Drawing.Size(204, 36)
        Me.SPLbl1.TabIndex = 79
        Me.SPLbl1.Text = "Cascade Loop is not connected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Profile Block"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(316, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 20)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "Cascade Inner Name"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(74, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(110, 20)
        Me.Label10.TabIndex = 81
        Me.Label10.Text = "Loop Type"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(442, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 20)
        Me.Label4.TabIndex = 82
        Me.Label4.Text = "Units"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 20)
        Me.Label2.TabIndex = 83
        Me.Label2.Text = "F4T Part Number:"
        '
        'SPLbl2
        '
        Me.SPLbl2.Location = New System.Drawing.Point(560, 192)
        Me.SPLbl2.Name = "SPLbl2"
        Me.SPLbl2.Size = New System.Drawing.Size(204, 36)
        Me.SPLbl2.TabIndex = 84
        Me.SPLbl2.Text = "Cascade Loop is not connected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Profile Block"
        '
        'SPLbl4
        '
        Me.SPLbl4.Location = New System.Drawing.Point(560, 280)
        Me.SPLbl4.Name = "SPLbl4"
        Me.SPLbl4.Size = New System.Drawing.Size(204, 36)
        Me.SPLbl4.TabIndex = 85
        Me.SPLbl4.Text = "Control Loop is not connected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Profile Block"
        '
        'SPLbl3
        '
        Me.SPLbl3.Location = New System.Drawing.Point(560, 236)
        Me.SPLbl3.Name = "SPLbl3"
        Me.SPLbl3.Size = New System.Drawing.Size(204, 36)
        Me.SPLbl3.TabIndex = 86
        Me.SPLbl3.Text = "Control Loop is not connected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to Profile Block"
        '
        'PVGpBx
        '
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
        Me.PVGpBx.Controls.Add(Me.Label25)
        Me.PVGpBx.Controls.Add(Me.Label24)
        Me.PVGpBx.Controls.Add(Me.Label23)
        Me.PVGpBx.Controls.Add(Me.Label22)
        Me.PVGpBx.Controls.Add(Me.Label21)
        Me.PVGpBx.Location = New System.Drawing.Point(8, 490)
        Me.PVGpBx.Name = "PVGpBx"
        Me.PVGpBx.Size = New System.Drawing.Size(373, 121)
        Me.PVGpBx.TabIndex = 87
        Me.PVGpBx.Text = "Profile Process Values"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(44, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(110, 16)
        Me.Label20.TabIndex = 88
        Me.Label20.Text = "PV Input"
        '
        'PVInputLbl1
        '
        Me.PVInputLbl1.Location = New System.Drawing.Point(44, 31)
        Me.PVInputLbl1.Name = "PVInputLbl1"
        Me.PVInputLbl1.Size = New System.Drawing.Size(110, 17)
        Me.PVInputLbl1.TabIndex = 89
        Me.PVInputLbl1.Text = "PV 1"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(156, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 16)
        Me.Label19.TabIndex = 90
        Me.Label19.Text = "Units"
        '
        'PVInputLbl2
        '
        Me.PVInputLbl2.Location = New System.Drawing.Point(44, 50)
        Me.PVInputLbl2.Name = "PVInputLbl2"
        Me.PVInputLbl2.Size = New System.Drawing.Size(110, 17)
        Me.PVInputLbl2.TabIndex = 91
        Me.PVInputLbl2.Text = "PV 2"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(208, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 16)
        Me.Label18.TabIndex = 92
        Me.Label18.Text = "Source"
        '
        'PVInputLbl3
        '
        Me.PVInputLbl3.Location = New System.Drawing.Point(44, 69)
        Me.PVInputLbl3.Name = "PVInputLbl3"
        Me.PVInputLbl3.Size = New System.Drawing.Size(110, 17)
        Me.PVInputLbl3.TabIndex = 93
        Me.PVInputLbl3.Text = "PV 3"
        '
        'PVUnitsLbl4
        '
        Me.PVUnitsLbl4.Location = New System.Drawing.Point(156, 88)
        Me.PVUnitsLbl4.Name = "PVUnitsLbl4"
        Me.PVUnitsLbl4.Size = New System.Drawing.Size(50, 17)
        Me.PVUnitsLbl4.TabIndex = 94
        Me.PVUnitsLbl4.Text = "----"
        '
        'PVInputLbl4
        '
        Me.PVInputLbl4.Location = New System.Drawing.Point(44, 88)
        Me.PVInputLbl4.Name = "PVInputLbl4"
        Me.PVInputLbl4.Size = New System.Drawing.Size(110, 17)
        Me.PVInputLbl4.TabIndex = 95
        Me.PVInputLbl4.Text = "PV 4"
        '
        'PVUnitsLbl3
        '
        Me.PVUnitsLbl3.Location = New System.Drawing.Point(156, 69)
        Me.PVUnitsLbl3.Name = "PVUnitsLbl3"
        Me.PVUnitsLbl3.Size = New System.Drawing.Size(50, 17)
        Me.PVUnitsLbl3.TabIndex = 96
        Me.PVUnitsLbl3.Text = "----"
        '
        'PVSourceLbl1
        '
        Me.PVSourceLbl1.Location = New System.Drawing.Point(208, 31)
        Me.PVSourceLbl1.Name = "PVSourceLbl1"
        Me.PVSourceLbl1.Size = New System.Drawing.Size(64, 17)
        Me.PVSourceLbl1.TabIndex = 97
        Me.PVSourceLbl1.Text = "----"
        '
        'PVUnitsLbl2
        '
        Me.PVUnitsLbl2.Location = New System.Drawing.Point(156, 50)
        Me.PVUnitsLbl2.Name = "PVUnitsLbl2"
        Me.PVUnitsLbl2.Size = New System.Drawing.Size(50, 17)
        Me.PVUnitsLbl2.TabIndex = 98
        Me.PVUnitsLbl2.Text = "----"
        '
        'PVSourceLbl2
        '
        Me.PVSourceLbl2.Location = New System.Drawing.Point(208, 50)
        Me.PVSourceLbl2.Name = "PVSourceLbl2"
        Me.PVSourceLbl2.Size = New System.Drawing.Size(64, 17)
        Me.PVSourceLbl2.TabIndex = 99
        Me.PVSourceLbl2.Text = "----"
        '
        'PVUnitsLbl1
        '
        Me.PVUnitsLbl1.Location = New System.Drawing.Point(156, 31)
        Me.PVUnitsLbl1.Name = "PVUnitsLbl1"
        Me.PVUnitsLbl1.Size = New System.Drawing.Size(50, 17)
        Me.PVUnitsLbl1.TabIndex = 100
        Me.PVUnitsLbl1.Text = "----"
        '
        'PVSourceLbl3
        '
        Me.PVSourceLbl3.Location = New System.Drawing.Point(208, 69)
        Me.PVSourceLbl3.Name = "PVSourceLbl3"
        Me.PVSourceLbl3.Size = New System.Drawing.Size(64, 17)
        Me.PVSourceLbl3.TabIndex = 101
        Me.PVSourceLbl3.Text = "----"
        '
        'PVSourceLbl4
        '
        Me.PVSourceLbl4.Location = New System.Drawing.Point(208, 88)
        Me.PVSourceLbl4.Name = "PVSourceLbl4"
        Me.PVSourceLbl4.Size = New System.Drawing.Size(64, 17)
        Me.PVSourceLbl4.TabIndex = 102
        Me.PVSourceLbl4.Text = "----"
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(34, 16)
        Me.Label25.TabIndex = 103
        Me.Label25.Text = "SP"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(8, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 17)
        Me.Label24.TabIndex = 104
        Me.Label24.Text = "SP1"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(8, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(34, 17)
        Me.Label23.TabIndex = 105
        Me.Label23.Text = "SP2"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(8, 69)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 17)
        Me.Label22.TabIndex = 106
        Me.Label22.Text = "SP3"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(8, 88)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 17)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "SP4"
        '
        'ChamberLbl
        '
        Me.ChamberLbl.Location = New System.Drawing.Point(290, 10)
        Me.ChamberLbl.Name = "ChamberLbl"
        Me.ChamberLbl.Size = New System.Drawing.Size(100, 20)
        Me.ChamberLbl.TabIndex = 108
        Me.ChamberLbl.Text = "Chamber Type:"
        '
        'ChamberLstBx
        '
        Me.ChamberLstBx.Items.AddRange(New Object() {"Generic", "Vaporizer (Humidity)", "Temperature / Trace Oxygen", "Humidity", "Single Loop with Humidity", "Temperature / Humidity"})
        Me.ChamberLstBx.Location = New System.Drawing.Point(290, 32)
        Me.ChamberLstBx.Name = "ChamberLstBx"
        Me.ChamberLstBx.Size = New System.Drawing.Size(190, 82)
        Me.ChamberLstBx.TabIndex = 109
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 10)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(120, 20)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "Slot / Input"
        '
        'LimitGrpBx
        '
        Me.LimitGrpBx.Controls.Add(Me.LimitTxBx2)
        Me.LimitGrpBx.Controls.Add(Me.LimitLbl2)
        Me.LimitGrpBx.Controls.Add(Me.LimitTxBx1)
        Me.LimitGrpBx.Controls.Add(Me.LimitLbl1)
        Me.LimitGrpBx.Controls.Add(Me.Label16)
        Me.LimitGrpBx.Location = New System.Drawing.Point(392, 490)
        Me.LimitGrpBx.Name = "LimitGrpBx"
        Me.LimitGrpBx.Size = New System.Drawing.Size(216, 86)
        Me.LimitGrpBx.TabIndex = 111
        Me.LimitGrpBx.Text = "Limit"
        '
        'LimitTxBx2
        '
        Me.LimitTxBx2.Location = New System.Drawing.Point(56, 56)
        Me.LimitTxBx2.Name = "LimitTxBx2"
        Me.LimitTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.LimitTxBx2.TabIndex = 112
        '
        'LimitLbl2
        '
        Me.LimitLbl2.Location = New System.Drawing.Point(8, 59)
        Me.LimitLbl2.Name = "LimitLbl2"
        Me.LimitLbl2.Size = New System.Drawing.Size(46, 18)
        Me.LimitLbl2.TabIndex = 113
        Me.LimitLbl2.Text = "Limit 2"
        '
        'LimitTxBx1
        '
        Me.LimitTxBx1.Location = New System.Drawing.Point(56, 30)
        Me.LimitTxBx1.Name = "LimitTxBx1"
        Me.LimitTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.LimitTxBx1.TabIndex = 114
        '
        'LimitLbl1
        '
        Me.LimitLbl1.Location = New System.Drawing.Point(8, 33)
        Me.LimitLbl1.Name = "LimitLbl1"
        Me.LimitLbl1.Size = New System.Drawing.Size(46, 18)
        Me.LimitLbl1.TabIndex = 115
        Me.LimitLbl1.Text = "Limit 1"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(265, 10)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 20)
        Me.Label28.TabIndex = 116
        Me.Label28.Text = "Units"
        '
        'Units34
        '
        Me.Units34.Location = New System.Drawing.Point(265, 320)
        Me.Units34.Name = "Units34"
        Me.Units34.Size = New System.Drawing.Size(70, 22)
        Me.Units34.TabIndex = 117
        '
        'Units33
        '
        Me.Units33.Location = New System.Drawing.Point(265, 294)
        Me.Units33.Name = "Units33"
        Me.Units33.Size = New System.Drawing.Size(70, 22)
        Me.Units33.TabIndex = 118
        '
        'Units32
        '
        Me.Units32.Location = New System.Drawing.Point(265, 268)
        Me.Units32.Name = "Units32"
        Me.Units32.Size = New System.Drawing.Size(70, 22)
        Me.Units32.TabIndex = 119
        '
        'Units31
        '
        Me.Units31.Location = New System.Drawing.Point(265, 242)
        Me.Units31.Name = "Units31"
        Me.Units31.Size = New System.Drawing.Size(70, 22)
        Me.Units31.TabIndex = 120
        '
        'Units24
        '
        Me.Units24.Location = New System.Drawing.Point(265, 216)
        Me.Units24.Name = "Units24"
        Me.Units24.Size = New System.Drawing.Size(70, 22)
        Me.Units24.TabIndex = 121
        '
        'Units23
        '
        Me.Units23.Location = New System.Drawing.Point(265, 190)
        Me.Units23.Name = "Units23"
        Me.Units23.Size = New System.Drawing.Size(70, 22)
        Me.Units23.TabIndex = 122
        '
        'Units22
        '
        Me.Units22.Location = New System.Drawing.Point(265, 164)
        Me.Units22.Name = "Units22"
        Me.Units22.Size = New System.Drawing.Size(70, 22)
        Me.Units22.TabIndex = 123
        '
        'Units21
        '
        Me.Units21.Location = New System.Drawing.Point(265, 138)
        Me.Units21.Name = "Units21"
        Me.Units21.Size = New System.Drawing.Size(70, 22)
        Me.Units21.TabIndex = 124
        '
        'Units14
        '
        Me.Units14.Location = New System.Drawing.Point(265, 112)
        Me.Units14.Name = "Units14"
        Me.Units14.Size = New System.Drawing.Size(70, 22)
        Me.Units14.TabIndex = 125
        '
        'Units13
        '
        Me.Units13.Location = New System.Drawing.Point(265, 86)
        Me.Units13.Name = "Units13"
        Me.Units13.Size = New System.Drawing.Size(70, 22)
        Me.Units13.TabIndex = 126
        '
        'Units12
        '
        Me.Units12.Location = New System.Drawing.Point(265, 60)
        Me.Units12.Name = "Units12"
        Me.Units12.Size = New System.Drawing.Size(70, 22)
        Me.Units12.TabIndex = 127
        '
        'Units11
        '
        Me.Units11.Location = New System.Drawing.Point(265, 34)
        Me.Units11.Name = "Units11"
        Me.Units11.Size = New System.Drawing.Size(70, 22)
        Me.Units11.TabIndex = 128
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(512, 10)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(130, 20)
        Me.Label17.TabIndex = 129
        Me.Label17.Text = "Input Name"
        '
        'Units64
        '
        Me.Units64.Location = New System.Drawing.Point(647, 320)
        Me.Units64.Name = "Units64"
        Me.Units64.Size = New System.Drawing.Size(70, 22)
        Me.Units64.TabIndex = 130
        '
        'Units63
        '
        Me.Units63.Location = New System.Drawing.Point(647, 294)
        Me.Units63.Name = "Units63"
        Me.Units63.Size = New System.Drawing.Size(70, 22)
        Me.Units63.TabIndex = 131
        '
        'Units62
        '
        Me.Units62.Location = New System.Drawing.Point(647, 268)
        Me.Units62.Name = "Units62"
        Me.Units62.Size = New System.Drawing.Size(70, 22)
        Me.Units62.TabIndex = 132
        '
        'Units61
        '
        Me.Units61.Location = New System.Drawing.Point(647, 242)
        Me.Units61.Name = "Units61"
        Me.Units61.Size = New System.Drawing.Size(70, 22)
        Me.Units61.TabIndex = 133
        '
        'Units54
        '
        Me.Units54.Location = New System.Drawing.Point(647, 216)
        Me.Units54.Name = "Units54"
        Me.Units54.Size = New System.Drawing.Size(70, 22)
        Me.Units54.TabIndex = 134
        '
        'Units53
        '
        Me.Units53.Location = New System.Drawing.Point(647, 190)
        Me.Units53.Name = "Units53"
        Me.Units53.Size = New System.Drawing.Size(70, 22)
        Me.Units53.TabIndex = 135
        '
        'Units52
        '
        Me.Units52.Location = New System.Drawing.Point(647, 164)
        Me.Units52.Name = "Units52"
        Me.Units52.Size = New System.Drawing.Size(70, 22)
        Me.Units52.TabIndex = 136
        '
        'Units51
        '
        Me.Units51.Location = New System.Drawing.Point(647, 138)
        Me.Units51.Name = "Units51"
        Me.Units51.Size = New System.Drawing.Size(70, 22)
        Me.Units51.TabIndex = 137
        '
        'Units44
        '
        Me.Units44.Location = New System.Drawing.Point(647, 112)
        Me.Units44.Name = "Units44"
        Me.Units44.Size = New System.Drawing.Size(70, 22)
        Me.Units44.TabIndex = 138
        '
        'Units43
        '
        Me.Units43.Location = New System.Drawing.Point(647, 86)
        Me.Units43.Name = "Units43"
        Me.Units43.Size = New System.Drawing.Size(70, 22)
        Me.Units43.TabIndex = 139
        '
        'Units42
        '
        Me.Units42.Location = New System.Drawing.Point(647, 60)
        Me.Units42.Name = "Units42"
        Me.Units42.Size = New System.Drawing.Size(70, 22)
        Me.Units42.TabIndex = 140
        '
        'Units41
        '
        Me.Units41.Location = New System.Drawing.Point(647, 34)
        Me.Units41.Name = "Units41"
        Me.Units41.Size = New System.Drawing.Size(70, 22)
        Me.Units41.TabIndex = 141
        '
        'PVInfoLbl
        '
        Me.PVInfoLbl.Location = New System.Drawing.Point(508, 124)
        Me.PVInfoLbl.Name = "PVInfoLbl"
        Me.PVInfoLbl.Size = New System.Drawing.Size(250, 20)
        Me.PVInfoLbl.TabIndex = 142
        Me.PVInfoLbl.Text = "Profile Block Connection"
        '
        'PV2UnitsTxBx
        '
        Me.PV2UnitsTxBx.Location = New System.Drawing.Point(424, 386)
        Me.PV2UnitsTxBx.Name = "PV2UnitsTxBx"
        Me.PV2UnitsTxBx.Size = New System.Drawing.Size(70, 22)
        Me.PV2UnitsTxBx.TabIndex = 143
        '
        'PV1UnitsTxBx
        '
        Me.PV1UnitsTxBx.Location = New System.Drawing.Point(424, 354)
        Me.PV1UnitsTxBx.Name = "PV1UnitsTxBx"
        Me.PV1UnitsTxBx.Size = New System.Drawing.Size(70, 22)
        Me.PV1UnitsTxBx.TabIndex = 144
        '
        'ProfileLbl2
        '
        Me.ProfileLbl2.Location = New System.Drawing.Point(290, 389)
        Me.ProfileLbl2.Name = "ProfileLbl2"
        Me.ProfileLbl2.Size = New System.Drawing.Size(130, 20)
        Me.ProfileLbl2.TabIndex = 145
        Me.ProfileLbl2.Text = "Profile PV 2 Units:"
        '
        'ProfileLbl1
        '
        Me.ProfileLbl1.Location = New System.Drawing.Point(290, 357)
        Me.ProfileLbl1.Name = "ProfileLbl1"
        Me.ProfileLbl1.Size = New System.Drawing.Size(130, 20)
        Me.ProfileLbl1.TabIndex = 146
        Me.ProfileLbl1.Text = "Profile PV 1 Units:"
        '
        'LP4CkBx
        '
        Me.LP4CkBx.Location = New System.Drawing.Point(508, 282)
        Me.LP4CkBx.Name = "LP4CkBx"
        Me.LP4CkBx.Size = New System.Drawing.Size(50, 22)
        Me.LP4CkBx.TabIndex = 147
        Me.LP4CkBx.Text = "Link"
        '
        'LP3CkBx
        '
        Me.LP3CkBx.Location = New System.Drawing.Point(508, 238)
        Me.LP3CkBx.Name = "LP3CkBx"
        Me.LP3CkBx.Size = New System.Drawing.Size(50, 22)
        Me.LP3CkBx.TabIndex = 148
        Me.LP3CkBx.Text = "Link"
        '
        'LP2CkBx
        '
        Me.LP2CkBx.Location = New System.Drawing.Point(508, 194)
        Me.LP2CkBx.Name = "LP2CkBx"
        Me.LP2CkBx.Size = New System.Drawing.Size(50, 22)
        Me.LP2CkBx.TabIndex = 149
        Me.LP2CkBx.Text = "Link"
        '
        'LP1CkBx
        '
        Me.LP1CkBx.Location = New System.Drawing.Point(508, 150)
        Me.LP1CkBx.Name = "LP1CkBx"
        Me.LP1CkBx.Size = New System.Drawing.Size(50, 22)
        Me.LP1CkBx.TabIndex = 150
        Me.LP1CkBx.Text = "Link"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(148, 16)
        Me.Label16.TabIndex = 151
        Me.Label16.Text = "Limit Names"
        '
        'CntrlUnitLbl4
        '
        Me.CntrlUnitLbl4.Location = New System.Drawing.Point(442, 282)
        Me.CntrlUnitLbl4.Name = "CntrlUnitLbl4"
        Me.CntrlUnitLbl4.Size = New System.Drawing.Size(60, 22)
        Me.CntrlUnitLbl4.TabIndex = 152
        '
        'CntrlUnitLbl3
        '
        Me.CntrlUnitLbl3.Location = New System.Drawing.Point(442, 238)
        Me.CntrlUnitLbl3.Name = "CntrlUnitLbl3"
        Me.CntrlUnitLbl3.Size = New System.Drawing.Size(60, 22)
        Me.CntrlUnitLbl3.TabIndex = 153
        '
        'CntrlUnitLbl2
        '
        Me.CntrlUnitLbl2.Location = New System.Drawing.Point(442, 194)
        Me.CntrlUnitLbl2.Name = "CntrlUnitLbl2"
        Me.CntrlUnitLbl2.Size = New System.Drawing.Size(60, 22)
        Me.CntrlUnitLbl2.TabIndex = 154
        '
        'CntrlUnitLbl1
        '
        Me.CntrlUnitLbl1.Location = New System.Drawing.Point(442, 150)
        Me.CntrlUnitLbl1.Name = "CntrlUnitLbl1"
        Me.CntrlUnitLbl1.Size = New System.Drawing.Size(60, 22)
        Me.CntrlUnitLbl1.TabIndex = 155
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(647, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 20)
        Me.Label26.TabIndex = 156
        Me.Label26.Text = "Units"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 328)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 157
        Me.Label1.Text = "Digital Input Names"
        '
        'DigitalInTxBx4
        '
        Me.DigitalInTxBx4.Location = New System.Drawing.Point(100, 451)
        Me.DigitalInTxBx4.Name = "DigitalInTxBx4"
        Me.DigitalInTxBx4.Size = New System.Drawing.Size(150, 22)
        Me.DigitalInTxBx4.TabIndex = 158
        '
        'DigitalInTxBx3
        '
        Me.DigitalInTxBx3.Location = New System.Drawing.Point(100, 419)
        Me.DigitalInTxBx3.Name = "DigitalInTxBx3"
        Me.DigitalInTxBx3.Size = New System.Drawing.Size(150, 22)
        Me.DigitalInTxBx3.TabIndex = 159
        '
        'DigitalInTxBx2
        '
        Me.DigitalInTxBx2.Location = New System.Drawing.Point(100, 387)
        Me.DigitalInTxBx2.Name = "DigitalInTxBx2"
        Me.DigitalInTxBx2.Size = New System.Drawing.Size(150, 22)
        Me.DigitalInTxBx2.TabIndex = 160
        '
        'DigitalInTxBx1
        '
        Me.DigitalInTxBx1.Location = New System.Drawing.Point(100, 355)
        Me.DigitalInTxBx1.Name = "DigitalInTxBx1"
        Me.DigitalInTxBx1.Size = New System.Drawing.Size(150, 22)
        Me.DigitalInTxBx1.TabIndex = 161
        '
        'InputStateLbl4
        '
        Me.InputStateLbl4.Location = New System.Drawing.Point(8, 446)
        Me.InputStateLbl4.Name = "InputStateLbl4"
        Me.InputStateLbl4.Size = New System.Drawing.Size(90, 32)
        Me.InputStateLbl4.TabIndex = 162
        Me.InputStateLbl4.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Input 4"
        '
        'InputStateLbl3
        '
        Me.InputStateLbl3.Location = New System.Drawing.Point(8, 414)
        Me.InputStateLbl3.Name = "InputStateLbl3"
        Me.InputStateLbl3.Size = New System.Drawing.Size(90, 32)
        Me.InputStateLbl3.TabIndex = 163
        Me.InputStateLbl3.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Input 3"
        '
        'InputStateLbl2
        '
        Me.InputStateLbl2.Location = New System.Drawing.Point(8, 382)
        Me.InputStateLbl2.Name = "InputStateLbl2"
        Me.InputStateLbl2.Size = New System.Drawing.Size(90, 32)
        Me.InputStateLbl2.TabIndex = 164
        Me.InputStateLbl2.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Input 2"
        '
        'InputStateLbl1
        '
        Me.InputStateLbl1.Location = New System.Drawing.Point(8, 350)
        Me.InputStateLbl1.Name = "InputStateLbl1"
        Me.InputStateLbl1.Size = New System.Drawing.Size(90, 32)
        Me.InputStateLbl1.TabIndex = 165
        Me.InputStateLbl1.Text = "Digital" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Input 1"
        '
        'PV4UnitsTxBx
        '
        Me.PV4UnitsTxBx.Location = New System.Drawing.Point(424, 450)
        Me.PV4UnitsTxBx.Name = "PV4UnitsTxBx"
        Me.PV4UnitsTxBx.Size = New System.Drawing.Size(70, 22)
        Me.PV4UnitsTxBx.TabIndex = 166
        '
        'PV3UnitsTxBx
        '
        Me.PV3UnitsTxBx.Location = New System.Drawing.Point(424, 418)
        Me.PV3UnitsTxBx.Name = "PV3UnitsTxBx"
        Me.PV3UnitsTxBx.Size = New System.Drawing.Size(70, 22)
        Me.PV3UnitsTxBx.TabIndex = 167
        '
        'ProfileLbl4
        '
        Me.ProfileLbl4.Location = New System.Drawing.Point(290, 453)
        Me.ProfileLbl4.Name = "ProfileLbl4"
        Me.ProfileLbl4.Size = New System.Drawing.Size(130, 20)
        Me.ProfileLbl4.TabIndex = 168
        Me.ProfileLbl4.Text = "Profile PV 4 Units:"
        '
        'ProfileLbl3
        '
        Me.ProfileLbl3.Location = New System.Drawing.Point(290, 421)
        Me.ProfileLbl3.Name = "ProfileLbl3"
        Me.ProfileLbl3.Size = New System.Drawing.Size(130, 20)
        Me.ProfileLbl3.TabIndex = 169
        Me.ProfileLbl3.Text = "Profile PV 3 Units:"
        '
        'AnalogScLbl
        '
        Me.AnalogScLbl.Location = New System.Drawing.Point(500, 40)
        Me.AnalogScLbl.Name = "AnalogScLbl"
        Me.AnalogScLbl.Size = New System.Drawing.Size(110, 32)
        Me.AnalogScLbl.TabIndex = 170
        Me.AnalogScLbl.Text = "Input Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal Scale"
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(614, 44)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(120, 24)
        Me.InputScaleCmBx.TabIndex = 171
        '
        'AnalogScaleLbl
        '
        Me.AnalogScaleLbl.Location = New System.Drawing.Point(8, 360)
        Me.AnalogScaleLbl.Name = "AnalogScaleLbl"
        Me.AnalogScaleLbl.Size = New System.Drawing.Size(200, 20)
        Me.AnalogScaleLbl.TabIndex = 172
        Me.AnalogScaleLbl.Text = "Analog Input Decimal Scale:"
        '
        'AnalogScaleCmBx
        '
        Me.AnalogScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.AnalogScaleCmBx.Location = New System.Drawing.Point(210, 357)
        Me.AnalogScaleCmBx.Name = "AnalogScaleCmBx"
        Me.AnalogScaleCmBx.Size = New System.Drawing.Size(120, 24)
        Me.AnalogScaleCmBx.TabIndex = 173
        '
        'EventText4
        '
        Me.EventText4.Location = New System.Drawing.Point(8, 136)
        Me.EventText4.Name = "EventText4"
        Me.EventText4.Size = New System.Drawing.Size(160, 22)
        Me.EventText4.TabIndex = 174
        '
        'EventText3
        '
        Me.EventText3.Location = New System.Drawing.Point(8, 102)
        Me.EventText3.Name = "EventText3"
        Me.EventText3.Size = New System.Drawing.Size(160, 22)
        Me.EventText3.TabIndex = 175
        '
        'EventText2
        '
        Me.EventText2.Location = New System.Drawing.Point(8, 68)
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(160, 22)
        Me.EventText2.TabIndex = 176
        '
        'EventText8
        '
        Me.EventText8.Location = New System.Drawing.Point(8, 272)
        Me.EventText8.Name = "EventText8"
        Me.EventText8.Size = New System.Drawing.Size(160, 22)
        Me.EventText8.TabIndex = 177
        '
        'EventText7
        '
        Me.EventText7.Location = New System.Drawing.Point(8, 238)
        Me.EventText7.Name = "EventText7"
        Me.EventText7.Size = New System.Drawing.Size(160, 22)
        Me.EventText7.TabIndex = 178
        '
        'EventText6
        '
        Me.EventText6.Location = New System.Drawing.Point(8, 204)
        Me.EventText6.Name = "EventText6"
        Me.EventText6.Size = New System.Drawing.Size(160, 22)
        Me.EventText6.TabIndex = 179
        '
        'EventText5
        '
        Me.EventText5.Location = New System.Drawing.Point(8, 170)
        Me.EventText5.Name = "EventText5"
        Me.EventText5.Size = New System.Drawing.Size(160, 22)
        Me.EventText5.TabIndex = 180
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(160, 20)
        Me.Label13.TabIndex = 181
        Me.Label13.Text = "Event Output Name"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(176, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 182
        Me.Label8.Text = "Output Used"
        '
        'OutButton1
        '
        Me.OutButton1.Location = New System.Drawing.Point(176, 32)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(100, 26)
        Me.OutButton1.TabIndex = 183
        Me.OutButton1.Text = "Not Used"
        Me.OutButton1.UseVisualStyleBackColor = True
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.ConfigPage)
        Me.SetupTab.Controls.Add(Me.AnalogInPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Controls.Add(Me.IOVariables)
        Me.SetupTab.Location = New System.Drawing.Point(8, 44)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.Size = New System.Drawing.Size(776, 650)
        Me.SetupTab.TabIndex = 184
        '
        'EventsPage
        '
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.EventText4)
        Me.EventsPage.Controls.Add(Me.EventText3)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.EventText8)
        Me.EventsPage.Controls.Add(Me.EventText7)
        Me.EventsPage.Controls.Add(Me.EventText6)
        Me.EventsPage.Controls.Add(Me.EventText5)
        Me.EventsPage.Controls.Add(Me.Label13)
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Controls.Add(Me.OutButton8)
        Me.EventsPage.Controls.Add(Me.OutButton7)
        Me.EventsPage.Controls.Add(Me.OutButton6)
        Me.EventsPage.Controls.Add(Me.OutButton5)
        Me.EventsPage.Controls.Add(Me.OutButton4)
        Me.EventsPage.Controls.Add(Me.OutButton3)
        Me.EventsPage.Controls.Add(Me.OutButton2)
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
        Me.EventsPage.Size = New System.Drawing.Size(768, 621)
        Me.EventsPage.TabIndex = 185
        Me.EventsPage.Text = "Event Outputs"
        Me.EventsPage.UseVisualStyleBackColor = True
        '
        'OutButton8
        '
        Me.OutButton8.Location = New System.Drawing.Point(176, 270)
        Me.OutButton8.Name = "OutButton8"
        Me.OutButton8.Size = New System.Drawing.Size(100, 26)
        Me.OutButton8.TabIndex = 186
        Me.OutButton8.Text = "Not Used"
        Me.OutButton8.UseVisualStyleBackColor = True
        '
        'OutButton7
        '
        Me.OutButton7.Location = New System.Drawing.Point(176, 236)
        Me.OutButton7.Name = "OutButton7"
        Me.OutButton7.Size = New System.Drawing.Size(100, 26)
        Me.OutButton7.TabIndex = 187
        Me.OutButton7.Text = "Not Used"
        Me.OutButton7.UseVisualStyleBackColor = True
        '
        'OutButton6
        '
        Me.OutButton6.Location = New System.Drawing.Point(176, 202)
        Me.OutButton6.Name = "OutButton6"
        Me.OutButton6.Size = New System.Drawing.Size(100, 26)
        Me.OutButton6.TabIndex = 188
        Me.OutButton6.Text = "Not Used"
        Me.OutButton6.UseVisualStyleBackColor = True
        '
        'OutButton5
        '
        Me.OutButton5.Location = New System.Drawing.Point(176, 168)
        Me.OutButton5.Name = "OutButton5"
        Me.OutButton5.Size = New System.Drawing.Size(100, 26)
        Me.OutButton5.TabIndex = 189
        Me.OutButton5.Text = "Not Used"
        Me.OutButton5.UseVisualStyleBackColor = True
        '
        'OutButton4
        '
        Me.OutButton4.Location = New System.Drawing.Point(176, 134)
        Me.OutButton4.Name = "OutButton4"
        Me.OutButton4.Size = New System.Drawing.Size(100, 26)
        Me.OutButton4.TabIndex = 190
        Me.OutButton4.Text = "Not Used"
        Me.OutButton4.UseVisualStyleBackColor = True
        '
        'OutButton3
        '
        Me.OutButton3.Location = New System.Drawing.Point(176, 100)
        Me.OutButton3.Name = "OutButton3"
        Me.OutButton3.Size = New System.Drawing.Size(100, 26)
        Me.OutButton3.TabIndex = 191
        Me.OutButton3.Text = "Not Used"
        Me.OutButton3.UseVisualStyleBackColor = True
        '
        'OutButton2
        '
        Me.OutButton2.Location = New System.Drawing.Point(176, 66)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(100, 26)
        Me.OutButton2.TabIndex = 192
        Me.OutButton2.Text = "Not Used"
        Me.OutButton2.UseVisualStyleBackColor = True
        '
        'CancelBut
        '
        Me.CancelBut.Location = New System.Drawing.Point(8, 8)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(100, 30)
        Me.CancelBut.TabIndex = 193
        Me.CancelBut.Text = "Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(496, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(290, 20)
        Me.Label11.TabIndex = 194
        Me.Label11.Text = "Edit the name and the labels below if desired."
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(114, 8)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(100, 30)
        Me.ExitButton.TabIndex = 195
        Me.ExitButton.Text = "Save && Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'ReadOnly8
        '
        Me.ReadOnly8.Location = New System.Drawing.Point(290, 272)
        Me.ReadOnly8.Name = "ReadOnly8"
        Me.ReadOnly8.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly8.TabIndex = 196
        Me.ReadOnly8.Text = "Read Only"
        '
        'ReadOnly7
        '
        Me.ReadOnly7.Location = New System.Drawing.Point(290, 238)
        Me.ReadOnly7.Name = "ReadOnly7"
        Me.ReadOnly7.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly7.TabIndex = 197
        Me.ReadOnly7.Text = "Read Only"
        '
        'ReadOnly6
        '
        Me.ReadOnly6.Location = New System.Drawing.Point(290, 204)
        Me.ReadOnly6.Name = "ReadOnly6"
        Me.ReadOnly6.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly6.TabIndex = 198
        Me.ReadOnly6.Text = "Read Only"
        '
        'ReadOnly5
        '
        Me.ReadOnly5.Location = New System.Drawing.Point(290, 170)
        Me.ReadOnly5.Name = "ReadOnly5"
        Me.ReadOnly5.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly5.TabIndex = 199
        Me.ReadOnly5.Text = "Read Only"
        '
        'ReadOnly4
        '
        Me.ReadOnly4.Location = New System.Drawing.Point(290, 136)
        Me.ReadOnly4.Name = "ReadOnly4"
        Me.ReadOnly4.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly4.TabIndex = 200
        Me.ReadOnly4.Text = "Read Only"
        '
        'ReadOnly3
        '
        Me.ReadOnly3.Location = New System.Drawing.Point(290, 102)
        Me.ReadOnly3.Name = "ReadOnly3"
        Me.ReadOnly3.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly3.TabIndex = 201
        Me.ReadOnly3.Text = "Read Only"
        '
        'ReadOnly2
        '
        Me.ReadOnly2.Location = New System.Drawing.Point(290, 68)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly2.TabIndex = 202
        Me.ReadOnly2.Text = "Read Only"
        '
        'ReadOnly1
        '
        Me.ReadOnly1.Location = New System.Drawing.Point(290, 34)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(110, 22)
        Me.ReadOnly1.TabIndex = 203
        Me.ReadOnly1.Text = "Read Only"
        '
        'F4TNameTxtBx
        '
        Me.F4TNameTxtBx.Location = New System.Drawing.Point(306, 12)
        Me.F4TNameTxtBx.Name = "F4TNameTxtBx"
        Me.F4TNameTxtBx.Size = New System.Drawing.Size(180, 22)
        Me.F4TNameTxtBx.TabIndex = 204
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(232, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 20)
        Me.Label3.TabIndex = 205
        Me.Label3.Text = "F4T Name:"
        '
        'IOVariables
        '
        Me.IOVariables.Controls.Add(Me.VarButton9)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx8)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx7)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx6)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx5)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx12)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx9)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx11)
        Me.IOVariables.Controls.Add(Me.ReadOnlyCkBx10)
        Me.IOVariables.Controls.Add(Me.Var8Lbl)
        Me.IOVariables.Controls.Add(Me.Var8Type)
        Me.IOVariables.Controls.Add(Me.Var7Lbl)
        Me.IOVariables.Controls.Add(Me.Var7Type)
        Me.IOVariables.Controls.Add(Me.Var6Lbl)
        Me.IOVariables.Controls.Add(Me.Var6Type)
        Me.IOVariables.Controls.Add(Me.Var5Lbl)
        Me.IOVariables.Controls.Add(Me.Var5Type)
        Me.IOVariables.Controls.Add(Me.VarText8)
        Me.IOVariables.Controls.Add(Me.VarText7)
        Me.IOVariables.Controls.Add(Me.VarText6)
        Me.IOVariables.Controls.Add(Me.VarText5)
        Me.IOVariables.Controls.Add(Me.VarButton8)
        Me.IOVariables.Controls.Add(Me.VarButton7)
        Me.IOVariables.Controls.Add(Me.VarButton6)
        Me.IOVariables.Controls.Add(Me.VarButton5)
        Me.IOVariables.Controls.Add(Me.Var12Lbl)
        Me.IOVariables.Controls.Add(Me.Var12Type)
        Me.IOVariables.Controls.Add(Me.Var11Lbl)
        Me.IOVariables.Controls.Add(Me.Var11Type)
        Me.IOVariables.Controls.Add(Me.Var10Lbl)
        Me.IOVariables.Controls.Add(Me.Var10Type)
        Me.IOVariables.Controls.Add(Me.Var9Lbl)
        Me.IOVariables.Controls.Add(Me.Var9Type)
        Me.IOVariables.Controls.Add(Me.Label12)
        Me.IOVariables.Controls.Add(Me.VarText12)
        Me.IOVariables.Controls.Add(Me.VarText11)
        Me.IOVariables.Controls.Add(Me.VarText10)
        Me.IOVariables.Controls.Add(Me.VarText9)
        Me.IOVariables.Controls.Add(Me.VarButton12)
        Me.IOVariables.Controls.Add(Me.VarButton11)
        Me.IOVariables.Controls.Add(Me.VarButton10)
        Me.IOVariables.Location = New System.Drawing.Point(4, 25)
        Me.IOVariables.Name = "IOVariables"
        Me.IOVariables.Size = New System.Drawing.Size(768, 621)
        Me.IOVariables.TabIndex = 206
        Me.IOVariables.Text = "I/O Variables"
        Me.IOVariables.UseVisualStyleBackColor = True
        '
        'Var8Lbl
        '
        Me.Var8Lbl.Location = New System.Drawing.Point(8, 139)
        Me.Var8Lbl.Name = "Var8Lbl"
        Me.Var8Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var8Lbl.TabIndex = 207
        Me.Var8Lbl.Text = "Variable 8"
        '
        'Var8Type
        '
        Me.Var8Type.Location = New System.Drawing.Point(186, 136)
        Me.Var8Type.Name = "Var8Type"
        Me.Var8Type.Size = New System.Drawing.Size(100, 26)
        Me.Var8Type.TabIndex = 208
        Me.Var8Type.Text = "Digital"
        Me.Var8Type.UseVisualStyleBackColor = True
        '
        'Var7Lbl
        '
        Me.Var7Lbl.Location = New System.Drawing.Point(8, 105)
        Me.Var7Lbl.Name = "Var7Lbl"
        Me.Var7Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var7Lbl.TabIndex = 209
        Me.Var7Lbl.Text = "Variable 7"
        '
        'Var7Type
        '
        Me.Var7Type.Location = New System.Drawing.Point(186, 102)
        Me.Var7Type.Name = "Var7Type"
        Me.Var7Type.Size = New System.Drawing.Size(100, 26)
        Me.Var7Type.TabIndex = 210
        Me.Var7Type.Text = "Digital"
        Me.Var7Type.UseVisualStyleBackColor = True
        '
        'Var6Lbl
        '
        Me.Var6Lbl.Location = New System.Drawing.Point(8, 71)
        Me.Var6Lbl.Name = "Var6Lbl"
        Me.Var6Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var6Lbl.TabIndex = 211
        Me.Var6Lbl.Text = "Variable 6"
        '
        'Var6Type
        '
        Me.Var6Type.Location = New System.Drawing.Point(186, 68)
        Me.Var6Type.Name = "Var6Type"
        Me.Var6Type.Size = New System.Drawing.Size(100, 26)
        Me.Var6Type.TabIndex = 212
        Me.Var6Type.Text = "Digital"
        Me.Var6Type.UseVisualStyleBackColor = True
        '
        'Var5Lbl
        '
        Me.Var5Lbl.Location = New System.Drawing.Point(8, 37)
        Me.Var5Lbl.Name = "Var5Lbl"
        Me.Var5Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var5Lbl.TabIndex = 213
        Me.Var5Lbl.Text = "Variable 5"
        '
        'Var5Type
        '
        Me.Var5Type.Location = New System.Drawing.Point(186, 34)
        Me.Var5Type.Name = "Var5Type"
        Me.Var5Type.Size = New System.Drawing.Size(100, 26)
        Me.Var5Type.TabIndex = 214
        Me.Var5Type.Text = "Digital"
        Me.Var5Type.UseVisualStyleBackColor = True
        '
        'VarText8
        '
        Me.VarText8.Location = New System.Drawing.Point(292, 138)
        Me.VarText8.Name = "VarText8"
        Me.VarText8.Size = New System.Drawing.Size(160, 22)
        Me.VarText8.TabIndex = 215
        '
        'VarText7
        '
        Me.VarText7.Location = New System.Drawing.Point(292, 104)
        Me.VarText7.Name = "VarText7"
        Me.VarText7.Size = New System.Drawing.Size(160, 22)
        Me.VarText7.TabIndex = 216
        '
        'VarText6
        '
        Me.VarText6.Location = New System.Drawing.Point(292, 70)
        Me.VarText6.Name = "VarText6"
        Me.VarText6.Size = New System.Drawing.Size(160, 22)
        Me.VarText6.TabIndex = 217
        '
        'VarText5
        '
        Me.VarText5.Location = New System.Drawing.Point(292, 36)
        Me.VarText5.Name = "VarText5"
        Me.VarText5.Size = New System.Drawing.Size(160, 22)
        Me.VarText5.TabIndex = 218
        '
        'VarButton8
        '
        Me.VarButton8.Location = New System.Drawing.Point(80, 136)
        Me.VarButton8.Name = "VarButton8"
        Me.VarButton8.Size = New System.Drawing.Size(100, 26)
        Me.VarButton8.TabIndex = 219
        Me.VarButton8.Text = "Not Used"
        Me.VarButton8.UseVisualStyleBackColor = True
        '
        'VarButton7
        '
        Me.VarButton7.Location = New System.Drawing.Point(80, 102)
        Me.VarButton7.Name = "VarButton7"
        Me.VarButton7.Size = New System.Drawing.Size(100, 26)
        Me.VarButton7.TabIndex = 220
        Me.VarButton7.Text = "Not Used"
        Me.VarButton7.UseVisualStyleBackColor = True
        '
        'VarButton6
        '
        Me.VarButton6.Location = New System.Drawing.Point(80, 68)
        Me.VarButton6.Name = "VarButton6"
        Me.VarButton6.Size = New System.Drawing.Size(100, 26)
        Me.VarButton6.TabIndex = 221
        Me.VarButton6.Text = "Not Used"
        Me.VarButton6.UseVisualStyleBackColor = True
        '
        'VarButton5
        '
        Me.VarButton5.Location = New System.Drawing.Point(80, 34)
        Me.VarButton5.Name = "VarButton5"
        Me.VarButton5.Size = New System.Drawing.Size(100, 26)
        Me.VarButton5.TabIndex = 222
        Me.VarButton5.Text = "Not Used"
        Me.VarButton5.UseVisualStyleBackColor = True
        '
        'Var12Lbl
        '
        Me.Var12Lbl.Location = New System.Drawing.Point(8, 275)
        Me.Var12Lbl.Name = "Var12Lbl"
        Me.Var12Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var12Lbl.TabIndex = 223
        Me.Var12Lbl.Text = "Variable 12"
        '
        'Var12Type
        '
        Me.Var12Type.Location = New System.Drawing.Point(186, 272)
        Me.Var12Type.Name = "Var12Type"
        Me.Var12Type.Size = New System.Drawing.Size(100, 26)
        Me.Var12Type.TabIndex = 224
        Me.Var12Type.Text = "Digital"
        Me.Var12Type.UseVisualStyleBackColor = True
        '
        'Var11Lbl
        '
        Me.Var11Lbl.Location = New System.Drawing.Point(8, 241)
        Me.Var11Lbl.Name = "Var11Lbl"
        Me.Var11Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var11Lbl.TabIndex = 225
        Me.Var11Lbl.Text = "Variable 11"
        '
        'Var11Type
        '
        Me.Var11Type.Location = New System.Drawing.Point(186, 238)
        Me.Var11Type.Name = "Var11Type"
        Me.Var11Type.Size = New System.Drawing.Size(100, 26)
        Me.Var11Type.TabIndex = 226
        Me.Var11Type.Text = "Digital"
        Me.Var11Type.UseVisualStyleBackColor = True
        '
        'Var10Lbl
        '
        Me.Var10Lbl.Location = New System.Drawing.Point(8, 207)
        Me.Var10Lbl.Name = "Var10Lbl"
        Me.Var10Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var10Lbl.TabIndex = 227
        Me.Var10Lbl.Text = "Variable 10"
        '
        'Var10Type
        '
        Me.Var10Type.Location = New System.Drawing.Point(186, 204)
        Me.Var10Type.Name = "Var10Type"
        Me.Var10Type.Size = New System.Drawing.Size(100, 26)
        Me.Var10Type.TabIndex = 228
        Me.Var10Type.Text = "Digital"
        Me.Var10Type.UseVisualStyleBackColor = True
        '
        'Var9Lbl
        '
        Me.Var9Lbl.Location = New System.Drawing.Point(8, 173)
        Me.Var9Lbl.Name = "Var9Lbl"
        Me.Var9Lbl.Size = New System.Drawing.Size(70, 20)
        Me.Var9Lbl.TabIndex = 229
        Me.Var9Lbl.Text = "Variable 9"
        '
        'Var9Type
        '
        Me.Var9Type.Location = New System.Drawing.Point(186, 170)
        Me.Var9Type.Name = "Var9Type"
        Me.Var9Type.Size = New System.Drawing.Size(100, 26)
        Me.Var9Type.TabIndex = 230
        Me.Var9Type.Text = "Digital"
        Me.Var9Type.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(292, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 20)
        Me.Label12.TabIndex = 231
        Me.Label12.Text = "Variable Name"
        '
        'VarText12
        '
        Me.VarText12.Location = New System.Drawing.Point(292, 274)
        Me.VarText12.Name = "VarText12"
        Me.VarText12.Size = New System.Drawing.Size(160, 22)
        Me.VarText12.TabIndex = 232
        '
        'VarText11
        '
        Me.VarText11.Location = New System.Drawing.Point(292, 240)
        Me.VarText11.Name = "VarText11"
        Me.VarText11.Size = New System.Drawing.Size(160, 22)
        Me.VarText11.TabIndex = 233
        '
        'VarText10
        '
        Me.VarText10.Location = New System.Drawing.Point(292, 206)
        Me.VarText10.Name = "VarText10"
        Me.VarText10.Size = New System.Drawing.Size(160, 22)
        Me.VarText10.TabIndex = 234
        '
        'VarText9
        '
        Me.VarText9.Location = New System.Drawing.Point(292, 172)
        Me.VarText9.Name = "VarText9"
        Me.VarText9.Size = New System.Drawing.Size(160, 22)
        Me.VarText9.TabIndex = 235
        '
        'VarButton12
        '
        Me.VarButton12.Location = New System.Drawing.Point(80, 272)
        Me.VarButton12.Name = "VarButton12"
        Me.VarButton12.Size = New System.Drawing.Size(100, 26)
        Me.VarButton12.TabIndex = 236
        Me.VarButton12.Text = "Not Used"
        Me.VarButton12.UseVisualStyleBackColor = True
        '
        'VarButton11
        '
        Me.VarButton11.Location = New System.Drawing.Point(80, 238)
        Me.VarButton11.Name = "VarButton11"
        Me.VarButton11.Size = New System.Drawing.Size(100, 26)
        Me.VarButton11.TabIndex = 237
        Me.VarButton11.Text = "Not Used"
        Me.VarButton11.UseVisualStyleBackColor = True
        '
        'VarButton10
        '
        Me.VarButton10.Location = New System.Drawing.Point(80, 204)
        Me.VarButton10.Name = "VarButton10"
        Me.VarButton10.Size = New System.Drawing.Size(100, 26)
        Me.VarButton10.TabIndex = 238
        Me.VarButton10.Text = "Not Used"
        Me.VarButton10.UseVisualStyleBackColor = True
        '
        'SetupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 708)
        Me.Controls.Add(Me.SetupTab)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.F4TNameTxtBx)
        Me.Controls.Add(Me.Label3)
        Me.Name = "SetupEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit F4T Configuration"
        Me.ConfigPage.ResumeLayout(False)
        Me.AnalogInPage.ResumeLayout(False)
        Me.PVGpBx.ResumeLayout(False)
        Me.LimitGrpBx.ResumeLayout(False)
        Me.SetupTab.ResumeLayout(False)
        Me.EventsPage.ResumeLayout(False)
        Me.IOVariables.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
