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
        Me.VarButton9 = New Button() With {.Name = "VarButton9", .Location = New Point(80, 170), .Size = New Size(100, 26), .TabIndex = 0, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.ReadOnlyCkBx8 = New CheckBox() With {.Name = "ReadOnlyCkBx8", .Location = New Point(460, 138), .Size = New Size(110, 22), .TabIndex = 1, .Text = "Read Only"}
        Me.ReadOnlyCkBx7 = New CheckBox() With {.Name = "ReadOnlyCkBx7", .Location = New Point(460, 104), .Size = New Size(110, 22), .TabIndex = 2, .Text = "Read Only"}
        Me.ReadOnlyCkBx6 = New CheckBox() With {.Name = "ReadOnlyCkBx6", .Location = New Point(460, 70), .Size = New Size(110, 22), .TabIndex = 3, .Text = "Read Only"}
        Me.ReadOnlyCkBx5 = New CheckBox() With {.Name = "ReadOnlyCkBx5", .Location = New Point(460, 36), .Size = New Size(110, 22), .TabIndex = 4, .Text = "Read Only"}
        Me.ReadOnlyCkBx12 = New CheckBox() With {.Name = "ReadOnlyCkBx12", .Location = New Point(460, 274), .Size = New Size(110, 22), .TabIndex = 5, .Text = "Read Only"}
        Me.ReadOnlyCkBx9 = New CheckBox() With {.Name = "ReadOnlyCkBx9", .Location = New Point(460, 172), .Size = New Size(110, 22), .TabIndex = 6, .Text = "Read Only"}
        Me.ReadOnlyCkBx11 = New CheckBox() With {.Name = "ReadOnlyCkBx11", .Location = New Point(460, 240), .Size = New Size(110, 22), .TabIndex = 7, .Text = "Read Only"}
        Me.ReadOnlyCkBx10 = New CheckBox() With {.Name = "ReadOnlyCkBx10", .Location = New Point(460, 206), .Size = New Size(110, 22), .TabIndex = 8, .Text = "Read Only"}
        Me.EventText1 = New TextBox() With {.Name = "EventText1", .Location = New Point(8, 34), .Size = New Size(160, 22), .TabIndex = 9}
        Me.ConfigPage = New TabPage() With {.Name = "ConfigPage", .Location = New Point(4, 25), .Size = New Size(768, 621), .TabIndex = 10, .Text = "Configuration", .UseVisualStyleBackColor = True}
        Me.InnerTxBx2 = New TextBox() With {.Name = "InnerTxBx2", .Location = New Point(316, 194), .Size = New Size(120, 22), .TabIndex = 11}
        Me.InnerTxBx1 = New TextBox() With {.Name = "InnerTxBx1", .Location = New Point(316, 150), .Size = New Size(120, 22), .TabIndex = 12}
        Me.LPBtn4 = New Button() With {.Name = "LPBtn4", .Location = New Point(8, 280), .Size = New Size(60, 26), .TabIndex = 13, .Text = "NO", .UseVisualStyleBackColor = True}
        Me.CntrlTxBx4 = New TextBox() With {.Name = "CntrlTxBx4", .Location = New Point(190, 282), .Size = New Size(120, 22), .TabIndex = 14}
        Me.LPBtn3 = New Button() With {.Name = "LPBtn3", .Location = New Point(8, 236), .Size = New Size(60, 26), .TabIndex = 15, .Text = "NO", .UseVisualStyleBackColor = True}
        Me.LPBtn2 = New Button() With {.Name = "LPBtn2", .Location = New Point(8, 192), .Size = New Size(60, 26), .TabIndex = 16, .Text = "NO", .UseVisualStyleBackColor = True}
        Me.LPBtn1 = New Button() With {.Name = "LPBtn1", .Location = New Point(8, 148), .Size = New Size(60, 26), .TabIndex = 17, .Text = "NO", .UseVisualStyleBackColor = True}
        Me.F4TPartNumLbl = New Label() With {.Name = "F4TPartNumLbl", .Location = New Point(122, 10), .Size = New Size(150, 20), .TabIndex = 18, .Text = "----"}
        Me.CntrlTxBx3 = New TextBox() With {.Name = "CntrlTxBx3", .Location = New Point(190, 238), .Size = New Size(120, 22), .TabIndex = 19}
        Me.CntrlTxBx2 = New TextBox() With {.Name = "CntrlTxBx2", .Location = New Point(190, 194), .Size = New Size(120, 22), .TabIndex = 20}
        Me.CntrlTxBx1 = New TextBox() With {.Name = "CntrlTxBx1", .Location = New Point(190, 150), .Size = New Size(120, 22), .TabIndex = 21}
        Me.CntLpNameLbl = New Label() With {.Name = "CntLpNameLbl", .Location = New Point(190, 124), .Size = New Size(120, 20), .TabIndex = 22, .Text = "Loop Name"}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(8, 124), .Size = New Size(60, 20), .TabIndex = 23, .Text = "Used"}
        Me.LoopLbl1 = New Label() With {.Name = "LoopLbl1", .Location = New Point(74, 152), .Size = New Size(112, 34), .TabIndex = 24, .Text = "Loop 1"}
        Me.LoopLbl2 = New Label() With {.Name = "LoopLbl2", .Location = New Point(74, 196), .Size = New Size(112, 34), .TabIndex = 25, .Text = "Loop 2"}
        Me.LoopLbl3 = New Label() With {.Name = "LoopLbl3", .Location = New Point(74, 240), .Size = New Size(112, 34), .TabIndex = 26, .Text = "Loop 3"}
        Me.LoopLbl4 = New Label() With {.Name = "LoopLbl4", .Location = New Point(74, 284), .Size = New Size(112, 34), .TabIndex = 27, .Text = "Loop 4"}
        Me.AnalogInPage = New TabPage() With {.Name = "AnalogInPage", .Location = New Point(4, 25), .Size = New Size(768, 621), .TabIndex = 28, .Text = "Analog Inputs", .UseVisualStyleBackColor = True}
        Me.SlotTxBx64 = New TextBox() With {.Name = "SlotTxBx64", .Location = New Point(512, 320), .Size = New Size(130, 22), .TabIndex = 29}
        Me.SlotTxBx63 = New TextBox() With {.Name = "SlotTxBx63", .Location = New Point(512, 294), .Size = New Size(130, 22), .TabIndex = 30}
        Me.SlotTxBx62 = New TextBox() With {.Name = "SlotTxBx62", .Location = New Point(512, 268), .Size = New Size(130, 22), .TabIndex = 31}
        Me.SlotTxBx61 = New TextBox() With {.Name = "SlotTxBx61", .Location = New Point(512, 242), .Size = New Size(130, 22), .TabIndex = 32}
        Me.SlotTxBx54 = New TextBox() With {.Name = "SlotTxBx54", .Location = New Point(512, 216), .Size = New Size(130, 22), .TabIndex = 33}
        Me.SlotTxBx53 = New TextBox() With {.Name = "SlotTxBx53", .Location = New Point(512, 190), .Size = New Size(130, 22), .TabIndex = 34}
        Me.SlotTxBx52 = New TextBox() With {.Name = "SlotTxBx52", .Location = New Point(512, 164), .Size = New Size(130, 22), .TabIndex = 35}
        Me.SlotTxBx51 = New TextBox() With {.Name = "SlotTxBx51", .Location = New Point(512, 138), .Size = New Size(130, 22), .TabIndex = 36}
        Me.SlotTxBx44 = New TextBox() With {.Name = "SlotTxBx44", .Location = New Point(512, 112), .Size = New Size(130, 22), .TabIndex = 37}
        Me.SlotTxBx43 = New TextBox() With {.Name = "SlotTxBx43", .Location = New Point(512, 86), .Size = New Size(130, 22), .TabIndex = 38}
        Me.SlotTxBx42 = New TextBox() With {.Name = "SlotTxBx42", .Location = New Point(512, 60), .Size = New Size(130, 22), .TabIndex = 39}
        Me.SlotTxBx41 = New TextBox() With {.Name = "SlotTxBx41", .Location = New Point(512, 34), .Size = New Size(130, 22), .TabIndex = 40}
        Me.SlotTxBx34 = New TextBox() With {.Name = "SlotTxBx34", .Location = New Point(130, 320), .Size = New Size(130, 22), .TabIndex = 41}
        Me.SlotTxBx33 = New TextBox() With {.Name = "SlotTxBx33", .Location = New Point(130, 294), .Size = New Size(130, 22), .TabIndex = 42}
        Me.SlotTxBx32 = New TextBox() With {.Name = "SlotTxBx32", .Location = New Point(130, 268), .Size = New Size(130, 22), .TabIndex = 43}
        Me.SlotTxBx31 = New TextBox() With {.Name = "SlotTxBx31", .Location = New Point(130, 242), .Size = New Size(130, 22), .TabIndex = 44}
        Me.SlotTxBx24 = New TextBox() With {.Name = "SlotTxBx24", .Location = New Point(130, 216), .Size = New Size(130, 22), .TabIndex = 45}
        Me.SlotTxBx23 = New TextBox() With {.Name = "SlotTxBx23", .Location = New Point(130, 190), .Size = New Size(130, 22), .TabIndex = 46}
        Me.SlotTxBx22 = New TextBox() With {.Name = "SlotTxBx22", .Location = New Point(130, 164), .Size = New Size(130, 22), .TabIndex = 47}
        Me.SlotTxBx21 = New TextBox() With {.Name = "SlotTxBx21", .Location = New Point(130, 138), .Size = New Size(130, 22), .TabIndex = 48}
        Me.SlotTxBx14 = New TextBox() With {.Name = "SlotTxBx14", .Location = New Point(130, 112), .Size = New Size(130, 22), .TabIndex = 49}
        Me.SlotTxBx13 = New TextBox() With {.Name = "SlotTxBx13", .Location = New Point(130, 86), .Size = New Size(130, 22), .TabIndex = 50}
        Me.SlotTxBx12 = New TextBox() With {.Name = "SlotTxBx12", .Location = New Point(130, 60), .Size = New Size(130, 22), .TabIndex = 51}
        Me.SlotTxBx11 = New TextBox() With {.Name = "SlotTxBx11", .Location = New Point(130, 34), .Size = New Size(130, 22), .TabIndex = 52}
        Me.SlotCkBx64 = New CheckBox() With {.Name = "SlotCkBx64", .Location = New Point(390, 320), .Size = New Size(120, 22), .TabIndex = 53, .Text = "Slot 6 Input 4"}
        Me.SlotCkBx63 = New CheckBox() With {.Name = "SlotCkBx63", .Location = New Point(390, 294), .Size = New Size(120, 22), .TabIndex = 54, .Text = "Slot 6 Input 3"}
        Me.SlotCkBx62 = New CheckBox() With {.Name = "SlotCkBx62", .Location = New Point(390, 268), .Size = New Size(120, 22), .TabIndex = 55, .Text = "Slot 6 Input 2"}
        Me.SlotCkBx61 = New CheckBox() With {.Name = "SlotCkBx61", .Location = New Point(390, 242), .Size = New Size(120, 22), .TabIndex = 56, .Text = "Slot 6 Input 1"}
        Me.SlotCkBx54 = New CheckBox() With {.Name = "SlotCkBx54", .Location = New Point(390, 216), .Size = New Size(120, 22), .TabIndex = 57, .Text = "Slot 5 Input 4"}
        Me.SlotCkBx53 = New CheckBox() With {.Name = "SlotCkBx53", .Location = New Point(390, 190), .Size = New Size(120, 22), .TabIndex = 58, .Text = "Slot 5 Input 3"}
        Me.SlotCkBx52 = New CheckBox() With {.Name = "SlotCkBx52", .Location = New Point(390, 164), .Size = New Size(120, 22), .TabIndex = 59, .Text = "Slot 5 Input 2"}
        Me.SlotCkBx51 = New CheckBox() With {.Name = "SlotCkBx51", .Location = New Point(390, 138), .Size = New Size(120, 22), .TabIndex = 60, .Text = "Slot 5 Input 1"}
        Me.SlotCkBx44 = New CheckBox() With {.Name = "SlotCkBx44", .Location = New Point(390, 112), .Size = New Size(120, 22), .TabIndex = 61, .Text = "Slot 4 Input 4"}
        Me.SlotCkBx43 = New CheckBox() With {.Name = "SlotCkBx43", .Location = New Point(390, 86), .Size = New Size(120, 22), .TabIndex = 62, .Text = "Slot 4 Input 3"}
        Me.SlotCkBx42 = New CheckBox() With {.Name = "SlotCkBx42", .Location = New Point(390, 60), .Size = New Size(120, 22), .TabIndex = 63, .Text = "Slot 4 Input 2"}
        Me.SlotCkBx41 = New CheckBox() With {.Name = "SlotCkBx41", .Location = New Point(390, 34), .Size = New Size(120, 22), .TabIndex = 64, .Text = "Slot 4 Input 1"}
        Me.SlotCkBx34 = New CheckBox() With {.Name = "SlotCkBx34", .Location = New Point(8, 320), .Size = New Size(120, 22), .TabIndex = 65, .Text = "Slot 3 Input 4"}
        Me.SlotCkBx33 = New CheckBox() With {.Name = "SlotCkBx33", .Location = New Point(8, 294), .Size = New Size(120, 22), .TabIndex = 66, .Text = "Slot 3 Input 3"}
        Me.SlotCkBx32 = New CheckBox() With {.Name = "SlotCkBx32", .Location = New Point(8, 268), .Size = New Size(120, 22), .TabIndex = 67, .Text = "Slot 3 Input 2"}
        Me.SlotCkBx31 = New CheckBox() With {.Name = "SlotCkBx31", .Location = New Point(8, 242), .Size = New Size(120, 22), .TabIndex = 68, .Text = "Slot 3 Input 1"}
        Me.SlotCkBx24 = New CheckBox() With {.Name = "SlotCkBx24", .Location = New Point(8, 216), .Size = New Size(120, 22), .TabIndex = 69, .Text = "Slot 2 Input 4"}
        Me.SlotCkBx23 = New CheckBox() With {.Name = "SlotCkBx23", .Location = New Point(8, 190), .Size = New Size(120, 22), .TabIndex = 70, .Text = "Slot 2 Input 3"}
        Me.SlotCkBx22 = New CheckBox() With {.Name = "SlotCkBx22", .Location = New Point(8, 164), .Size = New Size(120, 22), .TabIndex = 71, .Text = "Slot 2 Input 2"}
        Me.SlotCkBx21 = New CheckBox() With {.Name = "SlotCkBx21", .Location = New Point(8, 138), .Size = New Size(120, 22), .TabIndex = 72, .Text = "Slot 2 Input 1"}
        Me.SlotCkBx14 = New CheckBox() With {.Name = "SlotCkBx14", .Location = New Point(8, 112), .Size = New Size(120, 22), .TabIndex = 73, .Text = "Slot 1 Input 4"}
        Me.SlotCkBx13 = New CheckBox() With {.Name = "SlotCkBx13", .Location = New Point(8, 86), .Size = New Size(120, 22), .TabIndex = 74, .Text = "Slot 1 Input 3"}
        Me.SlotCkBx12 = New CheckBox() With {.Name = "SlotCkBx12", .Location = New Point(8, 60), .Size = New Size(120, 22), .TabIndex = 75, .Text = "Slot 1 Input 2"}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(130, 10), .Size = New Size(130, 20), .TabIndex = 76, .Text = "Input Name"}
        Me.SlotCkBx11 = New CheckBox() With {.Name = "SlotCkBx11", .Location = New Point(8, 34), .Size = New Size(120, 22), .TabIndex = 77, .Text = "Slot 1 Input 1"}
        Me.ProfileCkBx = New CheckBox() With {.Name = "ProfileCkBx", .Location = New Point(500, 8), .Size = New Size(260, 22), .TabIndex = 78, .Text = "Profiles Used in F4T Controller"}
        Me.SPLbl1 = New Label() With {.Name = "SPLbl1", .Location = New Point(560, 148), .Size = New Size(204, 36), .TabIndex = 79, .Text = "Cascade Loop is not connected" & vbCrLf & "to Profile Block"}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(316, 124), .Size = New Size(120, 20), .TabIndex = 80, .Text = "Cascade Inner Name"}
        Me.Label10 = New Label() With {.Name = "Label10", .Location = New Point(74, 124), .Size = New Size(110, 20), .TabIndex = 81, .Text = "Loop Type"}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(442, 124), .Size = New Size(60, 20), .TabIndex = 82, .Text = "Units"}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(8, 10), .Size = New Size(112, 20), .TabIndex = 83, .Text = "F4T Part Number:"}
        Me.SPLbl2 = New Label() With {.Name = "SPLbl2", .Location = New Point(560, 192), .Size = New Size(204, 36), .TabIndex = 84, .Text = "Cascade Loop is not connected" & vbCrLf & "to Profile Block"}
        Me.SPLbl4 = New Label() With {.Name = "SPLbl4", .Location = New Point(560, 280), .Size = New Size(204, 36), .TabIndex = 85, .Text = "Control Loop is not connected" & vbCrLf & "to Profile Block"}
        Me.SPLbl3 = New Label() With {.Name = "SPLbl3", .Location = New Point(560, 236), .Size = New Size(204, 36), .TabIndex = 86, .Text = "Control Loop is not connected" & vbCrLf & "to Profile Block"}
        Me.PVGpBx = New GroupBox() With {.Name = "PVGpBx", .Location = New Point(8, 490), .Size = New Size(373, 121), .TabIndex = 87, .Text = "Profile Process Values"}
        Me.Label20 = New Label() With {.Name = "Label20", .Location = New Point(44, 13), .Size = New Size(110, 16), .TabIndex = 88, .Text = "PV Input"}
        Me.PVInputLbl1 = New Label() With {.Name = "PVInputLbl1", .Location = New Point(44, 31), .Size = New Size(110, 17), .TabIndex = 89, .Text = "PV 1"}
        Me.Label19 = New Label() With {.Name = "Label19", .Location = New Point(156, 13), .Size = New Size(50, 16), .TabIndex = 90, .Text = "Units"}
        Me.PVInputLbl2 = New Label() With {.Name = "PVInputLbl2", .Location = New Point(44, 50), .Size = New Size(110, 17), .TabIndex = 91, .Text = "PV 2"}
        Me.Label18 = New Label() With {.Name = "Label18", .Location = New Point(208, 13), .Size = New Size(64, 16), .TabIndex = 92, .Text = "Source"}
        Me.PVInputLbl3 = New Label() With {.Name = "PVInputLbl3", .Location = New Point(44, 69), .Size = New Size(110, 17), .TabIndex = 93, .Text = "PV 3"}
        Me.PVUnitsLbl4 = New Label() With {.Name = "PVUnitsLbl4", .Location = New Point(156, 88), .Size = New Size(50, 17), .TabIndex = 94, .Text = "----"}
        Me.PVInputLbl4 = New Label() With {.Name = "PVInputLbl4", .Location = New Point(44, 88), .Size = New Size(110, 17), .TabIndex = 95, .Text = "PV 4"}
        Me.PVUnitsLbl3 = New Label() With {.Name = "PVUnitsLbl3", .Location = New Point(156, 69), .Size = New Size(50, 17), .TabIndex = 96, .Text = "----"}
        Me.PVSourceLbl1 = New Label() With {.Name = "PVSourceLbl1", .Location = New Point(208, 31), .Size = New Size(64, 17), .TabIndex = 97, .Text = "----"}
        Me.PVUnitsLbl2 = New Label() With {.Name = "PVUnitsLbl2", .Location = New Point(156, 50), .Size = New Size(50, 17), .TabIndex = 98, .Text = "----"}
        Me.PVSourceLbl2 = New Label() With {.Name = "PVSourceLbl2", .Location = New Point(208, 50), .Size = New Size(64, 17), .TabIndex = 99, .Text = "----"}
        Me.PVUnitsLbl1 = New Label() With {.Name = "PVUnitsLbl1", .Location = New Point(156, 31), .Size = New Size(50, 17), .TabIndex = 100, .Text = "----"}
        Me.PVSourceLbl3 = New Label() With {.Name = "PVSourceLbl3", .Location = New Point(208, 69), .Size = New Size(64, 17), .TabIndex = 101, .Text = "----"}
        Me.PVSourceLbl4 = New Label() With {.Name = "PVSourceLbl4", .Location = New Point(208, 88), .Size = New Size(64, 17), .TabIndex = 102, .Text = "----"}
        Me.Label25 = New Label() With {.Name = "Label25", .Location = New Point(8, 13), .Size = New Size(34, 16), .TabIndex = 103, .Text = "SP"}
        Me.Label24 = New Label() With {.Name = "Label24", .Location = New Point(8, 31), .Size = New Size(34, 17), .TabIndex = 104, .Text = "SP1"}
        Me.Label23 = New Label() With {.Name = "Label23", .Location = New Point(8, 50), .Size = New Size(34, 17), .TabIndex = 105, .Text = "SP2"}
        Me.Label22 = New Label() With {.Name = "Label22", .Location = New Point(8, 69), .Size = New Size(34, 17), .TabIndex = 106, .Text = "SP3"}
        Me.Label21 = New Label() With {.Name = "Label21", .Location = New Point(8, 88), .Size = New Size(34, 17), .TabIndex = 107, .Text = "SP4"}
        Me.ChamberLbl = New Label() With {.Name = "ChamberLbl", .Location = New Point(290, 10), .Size = New Size(100, 20), .TabIndex = 108, .Text = "Chamber Type:"}
        Me.ChamberLstBx = New ListBox() With {.Name = "ChamberLstBx", .Location = New Point(290, 32), .Size = New Size(190, 82), .TabIndex = 109}
        Me.ChamberLstBx.Items.AddRange(New Object() {"Generic", "Vaporizer (Humidity)", "Temperature / Trace Oxygen", "Humidity", "Single Loop with Humidity", "Temperature / Humidity"})
        Me.F4TScanTimer = New Timer(Me.components)
        Me.Label30 = New Label() With {.Name = "Label30", .Location = New Point(8, 10), .Size = New Size(120, 20), .TabIndex = 110, .Text = "Slot / Input"}
        Me.LimitGrpBx = New GroupBox() With {.Name = "LimitGrpBx", .Location = New Point(392, 490), .Size = New Size(216, 86), .TabIndex = 111, .Text = "Limit"}
        Me.LimitTxBx2 = New TextBox() With {.Name = "LimitTxBx2", .Location = New Point(56, 56), .Size = New Size(100, 22), .TabIndex = 112}
        Me.LimitLbl2 = New Label() With {.Name = "LimitLbl2", .Location = New Point(8, 59), .Size = New Size(46, 18), .TabIndex = 113, .Text = "Limit 2"}
        Me.LimitTxBx1 = New TextBox() With {.Name = "LimitTxBx1", .Location = New Point(56, 30), .Size = New Size(100, 22), .TabIndex = 114}
        Me.LimitLbl1 = New Label() With {.Name = "LimitLbl1", .Location = New Point(8, 33), .Size = New Size(46, 18), .TabIndex = 115, .Text = "Limit 1"}
        Me.Label28 = New Label() With {.Name = "Label28", .Location = New Point(265, 10), .Size = New Size(70, 20), .TabIndex = 116, .Text = "Units"}
        Me.Units34 = New TextBox() With {.Name = "Units34", .Location = New Point(265, 320), .Size = New Size(70, 22), .TabIndex = 117}
        Me.Units33 = New TextBox() With {.Name = "Units33", .Location = New Point(265, 294), .Size = New Size(70, 22), .TabIndex = 118}
        Me.Units32 = New TextBox() With {.Name = "Units32", .Location = New Point(265, 268), .Size = New Size(70, 22), .TabIndex = 119}
        Me.Units31 = New TextBox() With {.Name = "Units31", .Location = New Point(265, 242), .Size = New Size(70, 22), .TabIndex = 120}
        Me.Units24 = New TextBox() With {.Name = "Units24", .Location = New Point(265, 216), .Size = New Size(70, 22), .TabIndex = 121}
        Me.Units23 = New TextBox() With {.Name = "Units23", .Location = New Point(265, 190), .Size = New Size(70, 22), .TabIndex = 122}
        Me.Units22 = New TextBox() With {.Name = "Units22", .Location = New Point(265, 164), .Size = New Size(70, 22), .TabIndex = 123}
        Me.Units21 = New TextBox() With {.Name = "Units21", .Location = New Point(265, 138), .Size = New Size(70, 22), .TabIndex = 124}
        Me.Units14 = New TextBox() With {.Name = "Units14", .Location = New Point(265, 112), .Size = New Size(70, 22), .TabIndex = 125}
        Me.Units13 = New TextBox() With {.Name = "Units13", .Location = New Point(265, 86), .Size = New Size(70, 22), .TabIndex = 126}
        Me.Units12 = New TextBox() With {.Name = "Units12", .Location = New Point(265, 60), .Size = New Size(70, 22), .TabIndex = 127}
        Me.Units11 = New TextBox() With {.Name = "Units11", .Location = New Point(265, 34), .Size = New Size(70, 22), .TabIndex = 128}
        Me.Label17 = New Label() With {.Name = "Label17", .Location = New Point(512, 10), .Size = New Size(130, 20), .TabIndex = 129, .Text = "Input Name"}
        Me.Units64 = New TextBox() With {.Name = "Units64", .Location = New Point(647, 320), .Size = New Size(70, 22), .TabIndex = 130}
        Me.Units63 = New TextBox() With {.Name = "Units63", .Location = New Point(647, 294), .Size = New Size(70, 22), .TabIndex = 131}
        Me.Units62 = New TextBox() With {.Name = "Units62", .Location = New Point(647, 268), .Size = New Size(70, 22), .TabIndex = 132}
        Me.Units61 = New TextBox() With {.Name = "Units61", .Location = New Point(647, 242), .Size = New Size(70, 22), .TabIndex = 133}
        Me.Units54 = New TextBox() With {.Name = "Units54", .Location = New Point(647, 216), .Size = New Size(70, 22), .TabIndex = 134}
        Me.Units53 = New TextBox() With {.Name = "Units53", .Location = New Point(647, 190), .Size = New Size(70, 22), .TabIndex = 135}
        Me.Units52 = New TextBox() With {.Name = "Units52", .Location = New Point(647, 164), .Size = New Size(70, 22), .TabIndex = 136}
        Me.Units51 = New TextBox() With {.Name = "Units51", .Location = New Point(647, 138), .Size = New Size(70, 22), .TabIndex = 137}
        Me.Units44 = New TextBox() With {.Name = "Units44", .Location = New Point(647, 112), .Size = New Size(70, 22), .TabIndex = 138}
        Me.Units43 = New TextBox() With {.Name = "Units43", .Location = New Point(647, 86), .Size = New Size(70, 22), .TabIndex = 139}
        Me.Units42 = New TextBox() With {.Name = "Units42", .Location = New Point(647, 60), .Size = New Size(70, 22), .TabIndex = 140}
        Me.Units41 = New TextBox() With {.Name = "Units41", .Location = New Point(647, 34), .Size = New Size(70, 22), .TabIndex = 141}
        Me.PVInfoLbl = New Label() With {.Name = "PVInfoLbl", .Location = New Point(508, 124), .Size = New Size(250, 20), .TabIndex = 142, .Text = "Profile Block Connection"}
        Me.PV2UnitsTxBx = New TextBox() With {.Name = "PV2UnitsTxBx", .Location = New Point(424, 386), .Size = New Size(70, 22), .TabIndex = 143}
        Me.PV1UnitsTxBx = New TextBox() With {.Name = "PV1UnitsTxBx", .Location = New Point(424, 354), .Size = New Size(70, 22), .TabIndex = 144}
        Me.ProfileLbl2 = New Label() With {.Name = "ProfileLbl2", .Location = New Point(290, 389), .Size = New Size(130, 20), .TabIndex = 145, .Text = "Profile PV 2 Units:"}
        Me.ProfileLbl1 = New Label() With {.Name = "ProfileLbl1", .Location = New Point(290, 357), .Size = New Size(130, 20), .TabIndex = 146, .Text = "Profile PV 1 Units:"}
        Me.LP4CkBx = New CheckBox() With {.Name = "LP4CkBx", .Location = New Point(508, 282), .Size = New Size(50, 22), .TabIndex = 147, .Text = "Link"}
        Me.LP3CkBx = New CheckBox() With {.Name = "LP3CkBx", .Location = New Point(508, 238), .Size = New Size(50, 22), .TabIndex = 148, .Text = "Link"}
        Me.LP2CkBx = New CheckBox() With {.Name = "LP2CkBx", .Location = New Point(508, 194), .Size = New Size(50, 22), .TabIndex = 149, .Text = "Link"}
        Me.LP1CkBx = New CheckBox() With {.Name = "LP1CkBx", .Location = New Point(508, 150), .Size = New Size(50, 22), .TabIndex = 150, .Text = "Link"}
        Me.Label16 = New Label() With {.Name = "Label16", .Location = New Point(8, 13), .Size = New Size(148, 16), .TabIndex = 151, .Text = "Limit Names"}
        Me.CntrlUnitLbl4 = New TextBox() With {.Name = "CntrlUnitLbl4", .Location = New Point(442, 282), .Size = New Size(60, 22), .TabIndex = 152}
        Me.CntrlUnitLbl3 = New TextBox() With {.Name = "CntrlUnitLbl3", .Location = New Point(442, 238), .Size = New Size(60, 22), .TabIndex = 153}
        Me.CntrlUnitLbl2 = New TextBox() With {.Name = "CntrlUnitLbl2", .Location = New Point(442, 194), .Size = New Size(60, 22), .TabIndex = 154}
        Me.CntrlUnitLbl1 = New TextBox() With {.Name = "CntrlUnitLbl1", .Location = New Point(442, 150), .Size = New Size(60, 22), .TabIndex = 155}
        Me.Label26 = New Label() With {.Name = "Label26", .Location = New Point(647, 10), .Size = New Size(70, 20), .TabIndex = 156, .Text = "Units"}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(8, 328), .Size = New Size(200, 20), .TabIndex = 157, .Text = "Digital Input Names"}
        Me.DigitalInTxBx4 = New TextBox() With {.Name = "DigitalInTxBx4", .Location = New Point(100, 451), .Size = New Size(150, 22), .TabIndex = 158}
        Me.DigitalInTxBx3 = New TextBox() With {.Name = "DigitalInTxBx3", .Location = New Point(100, 419), .Size = New Size(150, 22), .TabIndex = 159}
        Me.DigitalInTxBx2 = New TextBox() With {.Name = "DigitalInTxBx2", .Location = New Point(100, 387), .Size = New Size(150, 22), .TabIndex = 160}
        Me.DigitalInTxBx1 = New TextBox() With {.Name = "DigitalInTxBx1", .Location = New Point(100, 355), .Size = New Size(150, 22), .TabIndex = 161}
        Me.InputStateLbl4 = New Label() With {.Name = "InputStateLbl4", .Location = New Point(8, 446), .Size = New Size(90, 32), .TabIndex = 162, .Text = "Digital" & vbCrLf & "Input 4"}
        Me.InputStateLbl3 = New Label() With {.Name = "InputStateLbl3", .Location = New Point(8, 414), .Size = New Size(90, 32), .TabIndex = 163, .Text = "Digital" & vbCrLf & "Input 3"}
        Me.InputStateLbl2 = New Label() With {.Name = "InputStateLbl2", .Location = New Point(8, 382), .Size = New Size(90, 32), .TabIndex = 164, .Text = "Digital" & vbCrLf & "Input 2"}
        Me.InputStateLbl1 = New Label() With {.Name = "InputStateLbl1", .Location = New Point(8, 350), .Size = New Size(90, 32), .TabIndex = 165, .Text = "Digital" & vbCrLf & "Input 1"}
        Me.PV4UnitsTxBx = New TextBox() With {.Name = "PV4UnitsTxBx", .Location = New Point(424, 450), .Size = New Size(70, 22), .TabIndex = 166}
        Me.PV3UnitsTxBx = New TextBox() With {.Name = "PV3UnitsTxBx", .Location = New Point(424, 418), .Size = New Size(70, 22), .TabIndex = 167}
        Me.ProfileLbl4 = New Label() With {.Name = "ProfileLbl4", .Location = New Point(290, 453), .Size = New Size(130, 20), .TabIndex = 168, .Text = "Profile PV 4 Units:"}
        Me.ProfileLbl3 = New Label() With {.Name = "ProfileLbl3", .Location = New Point(290, 421), .Size = New Size(130, 20), .TabIndex = 169, .Text = "Profile PV 3 Units:"}
        Me.AnalogScLbl = New Label() With {.Name = "AnalogScLbl", .Location = New Point(500, 40), .Size = New Size(110, 32), .TabIndex = 170, .Text = "Input Values" & vbCrLf & "Decimal Scale"}
        Me.InputScaleCmBx = New ComboBox() With {.Name = "InputScaleCmBx", .Location = New Point(614, 44), .Size = New Size(120, 24), .TabIndex = 171}
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.AnalogScaleLbl = New Label() With {.Name = "AnalogScaleLbl", .Location = New Point(8, 360), .Size = New Size(200, 20), .TabIndex = 172, .Text = "Analog Input Decimal Scale:"}
        Me.AnalogScaleCmBx = New ComboBox() With {.Name = "AnalogScaleCmBx", .Location = New Point(210, 357), .Size = New Size(120, 24), .TabIndex = 173}
        Me.AnalogScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.EventText4 = New TextBox() With {.Name = "EventText4", .Location = New Point(8, 136), .Size = New Size(160, 22), .TabIndex = 174}
        Me.EventText3 = New TextBox() With {.Name = "EventText3", .Location = New Point(8, 102), .Size = New Size(160, 22), .TabIndex = 175}
        Me.EventText2 = New TextBox() With {.Name = "EventText2", .Location = New Point(8, 68), .Size = New Size(160, 22), .TabIndex = 176}
        Me.EventText8 = New TextBox() With {.Name = "EventText8", .Location = New Point(8, 272), .Size = New Size(160, 22), .TabIndex = 177}
        Me.EventText7 = New TextBox() With {.Name = "EventText7", .Location = New Point(8, 238), .Size = New Size(160, 22), .TabIndex = 178}
        Me.EventText6 = New TextBox() With {.Name = "EventText6", .Location = New Point(8, 204), .Size = New Size(160, 22), .TabIndex = 179}
        Me.EventText5 = New TextBox() With {.Name = "EventText5", .Location = New Point(8, 170), .Size = New Size(160, 22), .TabIndex = 180}
        Me.Label13 = New Label() With {.Name = "Label13", .Location = New Point(8, 10), .Size = New Size(160, 20), .TabIndex = 181, .Text = "Event Output Name"}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(176, 10), .Size = New Size(100, 20), .TabIndex = 182, .Text = "Output Used"}
        Me.OutButton1 = New Button() With {.Name = "OutButton1", .Location = New Point(176, 32), .Size = New Size(100, 26), .TabIndex = 183, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.SetupTab = New TabControl() With {.Name = "SetupTab", .Location = New Point(8, 44), .Size = New Size(776, 650), .TabIndex = 184}
        Me.EventsPage = New TabPage() With {.Name = "EventsPage", .Location = New Point(4, 25), .Size = New Size(768, 621), .TabIndex = 185, .Text = "Event Outputs", .UseVisualStyleBackColor = True}
        Me.OutButton8 = New Button() With {.Name = "OutButton8", .Location = New Point(176, 270), .Size = New Size(100, 26), .TabIndex = 186, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton7 = New Button() With {.Name = "OutButton7", .Location = New Point(176, 236), .Size = New Size(100, 26), .TabIndex = 187, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton6 = New Button() With {.Name = "OutButton6", .Location = New Point(176, 202), .Size = New Size(100, 26), .TabIndex = 188, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton5 = New Button() With {.Name = "OutButton5", .Location = New Point(176, 168), .Size = New Size(100, 26), .TabIndex = 189, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton4 = New Button() With {.Name = "OutButton4", .Location = New Point(176, 134), .Size = New Size(100, 26), .TabIndex = 190, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton3 = New Button() With {.Name = "OutButton3", .Location = New Point(176, 100), .Size = New Size(100, 26), .TabIndex = 191, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.OutButton2 = New Button() With {.Name = "OutButton2", .Location = New Point(176, 66), .Size = New Size(100, 26), .TabIndex = 192, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.SaveFD = New SaveFileDialog()
        Me.OpenFD = New OpenFileDialog()
        Me.CancelBut = New Button() With {.Name = "CancelBut", .Location = New Point(8, 8), .Size = New Size(100, 30), .TabIndex = 193, .Text = "Cancel", .UseVisualStyleBackColor = True}
        Me.Label11 = New Label() With {.Name = "Label11", .Location = New Point(496, 15), .Size = New Size(290, 20), .TabIndex = 194, .Text = "Edit the name and the labels below if desired."}
        Me.ExitButton = New Button() With {.Name = "ExitButton", .Location = New Point(114, 8), .Size = New Size(100, 30), .TabIndex = 195, .Text = "Save && Exit", .UseVisualStyleBackColor = True}
        Me.ReadOnly8 = New CheckBox() With {.Name = "ReadOnly8", .Location = New Point(290, 272), .Size = New Size(110, 22), .TabIndex = 196, .Text = "Read Only"}
        Me.ReadOnly7 = New CheckBox() With {.Name = "ReadOnly7", .Location = New Point(290, 238), .Size = New Size(110, 22), .TabIndex = 197, .Text = "Read Only"}
        Me.ReadOnly6 = New CheckBox() With {.Name = "ReadOnly6", .Location = New Point(290, 204), .Size = New Size(110, 22), .TabIndex = 198, .Text = "Read Only"}
        Me.ReadOnly5 = New CheckBox() With {.Name = "ReadOnly5", .Location = New Point(290, 170), .Size = New Size(110, 22), .TabIndex = 199, .Text = "Read Only"}
        Me.ReadOnly4 = New CheckBox() With {.Name = "ReadOnly4", .Location = New Point(290, 136), .Size = New Size(110, 22), .TabIndex = 200, .Text = "Read Only"}
        Me.ReadOnly3 = New CheckBox() With {.Name = "ReadOnly3", .Location = New Point(290, 102), .Size = New Size(110, 22), .TabIndex = 201, .Text = "Read Only"}
        Me.ReadOnly2 = New CheckBox() With {.Name = "ReadOnly2", .Location = New Point(290, 68), .Size = New Size(110, 22), .TabIndex = 202, .Text = "Read Only"}
        Me.ReadOnly1 = New CheckBox() With {.Name = "ReadOnly1", .Location = New Point(290, 34), .Size = New Size(110, 22), .TabIndex = 203, .Text = "Read Only"}
        Me.F4TNameTxtBx = New TextBox() With {.Name = "F4TNameTxtBx", .Location = New Point(306, 12), .Size = New Size(180, 22), .TabIndex = 204}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(232, 15), .Size = New Size(72, 20), .TabIndex = 205, .Text = "F4T Name:"}
        Me.IOVariables = New TabPage() With {.Name = "IOVariables", .Location = New Point(4, 25), .Size = New Size(768, 621), .TabIndex = 206, .Text = "I/O Variables", .UseVisualStyleBackColor = True}
        Me.Var8Lbl = New Label() With {.Name = "Var8Lbl", .Location = New Point(8, 139), .Size = New Size(70, 20), .TabIndex = 207, .Text = "Variable 8"}
        Me.Var8Type = New Button() With {.Name = "Var8Type", .Location = New Point(186, 136), .Size = New Size(100, 26), .TabIndex = 208, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var7Lbl = New Label() With {.Name = "Var7Lbl", .Location = New Point(8, 105), .Size = New Size(70, 20), .TabIndex = 209, .Text = "Variable 7"}
        Me.Var7Type = New Button() With {.Name = "Var7Type", .Location = New Point(186, 102), .Size = New Size(100, 26), .TabIndex = 210, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var6Lbl = New Label() With {.Name = "Var6Lbl", .Location = New Point(8, 71), .Size = New Size(70, 20), .TabIndex = 211, .Text = "Variable 6"}
        Me.Var6Type = New Button() With {.Name = "Var6Type", .Location = New Point(186, 68), .Size = New Size(100, 26), .TabIndex = 212, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var5Lbl = New Label() With {.Name = "Var5Lbl", .Location = New Point(8, 37), .Size = New Size(70, 20), .TabIndex = 213, .Text = "Variable 5"}
        Me.Var5Type = New Button() With {.Name = "Var5Type", .Location = New Point(186, 34), .Size = New Size(100, 26), .TabIndex = 214, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.VarText8 = New TextBox() With {.Name = "VarText8", .Location = New Point(292, 138), .Size = New Size(160, 22), .TabIndex = 215}
        Me.VarText7 = New TextBox() With {.Name = "VarText7", .Location = New Point(292, 104), .Size = New Size(160, 22), .TabIndex = 216}
        Me.VarText6 = New TextBox() With {.Name = "VarText6", .Location = New Point(292, 70), .Size = New Size(160, 22), .TabIndex = 217}
        Me.VarText5 = New TextBox() With {.Name = "VarText5", .Location = New Point(292, 36), .Size = New Size(160, 22), .TabIndex = 218}
        Me.VarButton8 = New Button() With {.Name = "VarButton8", .Location = New Point(80, 136), .Size = New Size(100, 26), .TabIndex = 219, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton7 = New Button() With {.Name = "VarButton7", .Location = New Point(80, 102), .Size = New Size(100, 26), .TabIndex = 220, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton6 = New Button() With {.Name = "VarButton6", .Location = New Point(80, 68), .Size = New Size(100, 26), .TabIndex = 221, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton5 = New Button() With {.Name = "VarButton5", .Location = New Point(80, 34), .Size = New Size(100, 26), .TabIndex = 222, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.Var12Lbl = New Label() With {.Name = "Var12Lbl", .Location = New Point(8, 275), .Size = New Size(70, 20), .TabIndex = 223, .Text = "Variable 12"}
        Me.Var12Type = New Button() With {.Name = "Var12Type", .Location = New Point(186, 272), .Size = New Size(100, 26), .TabIndex = 224, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var11Lbl = New Label() With {.Name = "Var11Lbl", .Location = New Point(8, 241), .Size = New Size(70, 20), .TabIndex = 225, .Text = "Variable 11"}
        Me.Var11Type = New Button() With {.Name = "Var11Type", .Location = New Point(186, 238), .Size = New Size(100, 26), .TabIndex = 226, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var10Lbl = New Label() With {.Name = "Var10Lbl", .Location = New Point(8, 207), .Size = New Size(70, 20), .TabIndex = 227, .Text = "Variable 10"}
        Me.Var10Type = New Button() With {.Name = "Var10Type", .Location = New Point(186, 204), .Size = New Size(100, 26), .TabIndex = 228, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Var9Lbl = New Label() With {.Name = "Var9Lbl", .Location = New Point(8, 173), .Size = New Size(70, 20), .TabIndex = 229, .Text = "Variable 9"}
        Me.Var9Type = New Button() With {.Name = "Var9Type", .Location = New Point(186, 170), .Size = New Size(100, 26), .TabIndex = 230, .Text = "Digital", .UseVisualStyleBackColor = True}
        Me.Label12 = New Label() With {.Name = "Label12", .Location = New Point(292, 10), .Size = New Size(160, 20), .TabIndex = 231, .Text = "Variable Name"}
        Me.VarText12 = New TextBox() With {.Name = "VarText12", .Location = New Point(292, 274), .Size = New Size(160, 22), .TabIndex = 232}
        Me.VarText11 = New TextBox() With {.Name = "VarText11", .Location = New Point(292, 240), .Size = New Size(160, 22), .TabIndex = 233}
        Me.VarText10 = New TextBox() With {.Name = "VarText10", .Location = New Point(292, 206), .Size = New Size(160, 22), .TabIndex = 234}
        Me.VarText9 = New TextBox() With {.Name = "VarText9", .Location = New Point(292, 172), .Size = New Size(160, 22), .TabIndex = 235}
        Me.VarButton12 = New Button() With {.Name = "VarButton12", .Location = New Point(80, 272), .Size = New Size(100, 26), .TabIndex = 236, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton11 = New Button() With {.Name = "VarButton11", .Location = New Point(80, 238), .Size = New Size(100, 26), .TabIndex = 237, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.VarButton10 = New Button() With {.Name = "VarButton10", .Location = New Point(80, 204), .Size = New Size(100, 26), .TabIndex = 238, .Text = "Not Used", .UseVisualStyleBackColor = True}
        Me.SuspendLayout()
        Me.IOVariables.Controls.AddRange(New System.Windows.Forms.Control() {Me.VarButton9, Me.ReadOnlyCkBx8, Me.ReadOnlyCkBx7, Me.ReadOnlyCkBx6, Me.ReadOnlyCkBx5, Me.ReadOnlyCkBx12, Me.ReadOnlyCkBx9, Me.ReadOnlyCkBx11, Me.ReadOnlyCkBx10, Me.Var8Lbl, Me.Var8Type, Me.Var7Lbl, Me.Var7Type, Me.Var6Lbl, Me.Var6Type, Me.Var5Lbl, Me.Var5Type, Me.VarText8, Me.VarText7, Me.VarText6, Me.VarText5, Me.VarButton8, Me.VarButton7, Me.VarButton6, Me.VarButton5, Me.Var12Lbl, Me.Var12Type, Me.Var11Lbl, Me.Var11Type, Me.Var10Lbl, Me.Var10Type, Me.Var9Lbl, Me.Var9Type, Me.Label12, Me.VarText12, Me.VarText11, Me.VarText10, Me.VarText9, Me.VarButton12, Me.VarButton11, Me.VarButton10})
        Me.EventsPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventText1, Me.EventText4, Me.EventText3, Me.EventText2, Me.EventText8, Me.EventText7, Me.EventText6, Me.EventText5, Me.Label13, Me.Label8, Me.OutButton1, Me.OutButton8, Me.OutButton7, Me.OutButton6, Me.OutButton5, Me.OutButton4, Me.OutButton3, Me.OutButton2, Me.ReadOnly8, Me.ReadOnly7, Me.ReadOnly6, Me.ReadOnly5, Me.ReadOnly4, Me.ReadOnly3, Me.ReadOnly2, Me.ReadOnly1})
        Me.SetupTab.TabPages.AddRange(New TabPage() {Me.ConfigPage, Me.AnalogInPage, Me.EventsPage, Me.IOVariables})
        Me.ConfigPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.InnerTxBx2, Me.InnerTxBx1, Me.LPBtn4, Me.CntrlTxBx4, Me.LPBtn3, Me.LPBtn2, Me.LPBtn1, Me.F4TPartNumLbl, Me.CntrlTxBx3, Me.CntrlTxBx2, Me.CntrlTxBx1, Me.CntLpNameLbl, Me.Label7, Me.LoopLbl1, Me.LoopLbl2, Me.LoopLbl3, Me.LoopLbl4, Me.ProfileCkBx, Me.SPLbl1, Me.Label6, Me.Label10, Me.Label4, Me.Label2, Me.SPLbl2, Me.SPLbl4, Me.SPLbl3, Me.PVGpBx, Me.ChamberLbl, Me.ChamberLstBx, Me.LimitGrpBx, Me.PVInfoLbl, Me.PV2UnitsTxBx, Me.PV1UnitsTxBx, Me.ProfileLbl2, Me.ProfileLbl1, Me.LP4CkBx, Me.LP3CkBx, Me.LP2CkBx, Me.LP1CkBx, Me.CntrlUnitLbl4, Me.CntrlUnitLbl3, Me.CntrlUnitLbl2, Me.CntrlUnitLbl1, Me.Label1, Me.DigitalInTxBx4, Me.DigitalInTxBx3, Me.DigitalInTxBx2, Me.DigitalInTxBx1, Me.InputStateLbl4, Me.InputStateLbl3, Me.InputStateLbl2, Me.InputStateLbl1, Me.PV4UnitsTxBx, Me.PV3UnitsTxBx, Me.ProfileLbl4, Me.ProfileLbl3, Me.AnalogScLbl, Me.InputScaleCmBx})
        Me.AnalogInPage.Controls.AddRange(New System.Windows.Forms.Control() {Me.SlotTxBx64, Me.SlotTxBx63, Me.SlotTxBx62, Me.SlotTxBx61, Me.SlotTxBx54, Me.SlotTxBx53, Me.SlotTxBx52, Me.SlotTxBx51, Me.SlotTxBx44, Me.SlotTxBx43, Me.SlotTxBx42, Me.SlotTxBx41, Me.SlotTxBx34, Me.SlotTxBx33, Me.SlotTxBx32, Me.SlotTxBx31, Me.SlotTxBx24, Me.SlotTxBx23, Me.SlotTxBx22, Me.SlotTxBx21, Me.SlotTxBx14, Me.SlotTxBx13, Me.SlotTxBx12, Me.SlotTxBx11, Me.SlotCkBx64, Me.SlotCkBx63, Me.SlotCkBx62, Me.SlotCkBx61, Me.SlotCkBx54, Me.SlotCkBx53, Me.SlotCkBx52, Me.SlotCkBx51, Me.SlotCkBx44, Me.SlotCkBx43, Me.SlotCkBx42, Me.SlotCkBx41, Me.SlotCkBx34, Me.SlotCkBx33, Me.SlotCkBx32, Me.SlotCkBx31, Me.SlotCkBx24, Me.SlotCkBx23, Me.SlotCkBx22, Me.SlotCkBx21, Me.SlotCkBx14, Me.SlotCkBx13, Me.SlotCkBx12, Me.Label5, Me.SlotCkBx11, Me.Label30, Me.Label28, Me.Units34, Me.Units33, Me.Units32, Me.Units31, Me.Units24, Me.Units23, Me.Units22, Me.Units21, Me.Units14, Me.Units13, Me.Units12, Me.Units11, Me.Label17, Me.Units64, Me.Units63, Me.Units62, Me.Units61, Me.Units54, Me.Units53, Me.Units52, Me.Units51, Me.Units44, Me.Units43, Me.Units42, Me.Units41, Me.Label26, Me.AnalogScaleLbl, Me.AnalogScaleCmBx})
        Me.PVGpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label20, Me.PVInputLbl1, Me.Label19, Me.PVInputLbl2, Me.Label18, Me.PVInputLbl3, Me.PVUnitsLbl4, Me.PVInputLbl4, Me.PVUnitsLbl3, Me.PVSourceLbl1, Me.PVUnitsLbl2, Me.PVSourceLbl2, Me.PVUnitsLbl1, Me.PVSourceLbl3, Me.PVSourceLbl4, Me.Label25, Me.Label24, Me.Label23, Me.Label22, Me.Label21})
        Me.LimitGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.LimitTxBx2, Me.LimitLbl2, Me.LimitTxBx1, Me.LimitLbl1, Me.Label16})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SetupTab, Me.CancelBut, Me.Label11, Me.ExitButton, Me.F4TNameTxtBx, Me.Label3})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(800, 708)
        Me.Name = "SetupEdit"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Edit F4T Configuration"
        Me.ResumeLayout(False)
    End Sub
End Class
