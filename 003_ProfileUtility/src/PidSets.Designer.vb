Partial Class PidSets
    Inherits System.Windows.Forms.Form

    Friend WithEvents PB1ALbl As System.Windows.Forms.Label
    Friend WithEvents PIDSet1GrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents PIDSet2GrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents His2BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents His2BLbl As System.Windows.Forms.Label
    Friend WithEvents DB2BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents DB2BLbl As System.Windows.Forms.Label
    Friend WithEvents Der2BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Der2BLbl As System.Windows.Forms.Label
    Friend WithEvents Int2BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Int2BLbl As System.Windows.Forms.Label
    Friend WithEvents PB2BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents PB2BLbl As System.Windows.Forms.Label
    Friend WithEvents His2ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents His2ALbl As System.Windows.Forms.Label
    Friend WithEvents DB2ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents DB2ALbl As System.Windows.Forms.Label
    Friend WithEvents Der2ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Der2ALbl As System.Windows.Forms.Label
    Friend WithEvents Int2ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Int2ALbl As System.Windows.Forms.Label
    Friend WithEvents PidSetLbl2 As System.Windows.Forms.Label
    Friend WithEvents PidSetCmBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents PB2ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents PB2ALbl As System.Windows.Forms.Label
    Friend WithEvents His1BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DB1BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Der1BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Der1BLbl As System.Windows.Forms.Label
    Friend WithEvents Int1BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents Int1BLbl As System.Windows.Forms.Label
    Friend WithEvents PB1BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents PB1BLbl As System.Windows.Forms.Label
    Friend WithEvents His1ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DB1ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Der1ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Der1ALbl As System.Windows.Forms.Label
    Friend WithEvents Int1ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents Int1ALbl As System.Windows.Forms.Label
    Friend WithEvents PidSetLbl1 As System.Windows.Forms.Label
    Friend WithEvents PidSetCmBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents PB1ATxBx As System.Windows.Forms.TextBox
    Friend WithEvents CascadeGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents His3BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents CasHisBLbl As System.Windows.Forms.Label
    Friend WithEvents DB3BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents CasDBBLbl As System.Windows.Forms.Label
    Friend WithEvents Der3BTxBx As System.Windows.Forms.TextBox
    Friend WithEvents CasDerBLbl As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Int3BTxBx = New System.Windows.Forms.TextBox()
        Me.CasIntBLbl = New System.Windows.Forms.Label()
        Me.PB3BTxBx = New System.Windows.Forms.TextBox()
        Me.CasPBBLbl = New System.Windows.Forms.Label()
        Me.His3ATxBx = New System.Windows.Forms.TextBox()
        Me.CasHisALbl = New System.Windows.Forms.Label()
        Me.DB3ATxBx = New System.Windows.Forms.TextBox()
        Me.CasDBALbl = New System.Windows.Forms.Label()
        Me.Der3ATxBx = New System.Windows.Forms.TextBox()
        Me.CasDerALbl = New System.Windows.Forms.Label()
        Me.Int3ATxBx = New System.Windows.Forms.TextBox()
        Me.CasIntALbl = New System.Windows.Forms.Label()
        Me.CascadeLbl = New System.Windows.Forms.Label()
        Me.PidSetCmBx3 = New System.Windows.Forms.ComboBox()
        Me.PB3ATxBx = New System.Windows.Forms.TextBox()
        Me.CasPBALbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.His1AUnitLbl = New System.Windows.Forms.Label()
        Me.DB1AUnitLbl = New System.Windows.Forms.Label()
        Me.Der1AUnitLbl = New System.Windows.Forms.Label()
        Me.Int1AUnitLbl = New System.Windows.Forms.Label()
        Me.PB1AUnitLbl = New System.Windows.Forms.Label()
        Me.His1BUnitLbl = New System.Windows.Forms.Label()
        Me.DB1BUnitLbl = New System.Windows.Forms.Label()
        Me.Der1BUnitLbl = New System.Windows.Forms.Label()
        Me.Int1BUnitLbl = New System.Windows.Forms.Label()
        Me.PB1BUnitLbl = New System.Windows.Forms.Label()
        Me.His2BUnitLbl = New System.Windows.Forms.Label()
        Me.DB2BUnitLbl = New System.Windows.Forms.Label()
        Me.Der2BUnitLbl = New System.Windows.Forms.Label()
        Me.Int2BUnitLbl = New System.Windows.Forms.Label()
        Me.PB2BUnitLbl = New System.Windows.Forms.Label()
        Me.His2AUnitLbl = New System.Windows.Forms.Label()
        Me.DB2AUnitLbl = New System.Windows.Forms.Label()
        Me.Der2AUnitLbl = New System.Windows.Forms.Label()
        Me.Int2AUnitLbl = New System.Windows.Forms.Label()
        Me.PB2AUnitLbl = New System.Windows.Forms.Label()
        Me.His3BUnitLbl = New System.Windows.Forms.Label()
        Me.DB3BUnitLbl = New System.Windows.Forms.Label()
        Me.Der3BUnitLbl = New System.Windows.Forms.Label()
        Me.Int3BUnitLbl = New System.Windows.Forms.Label()
        Me.PB3BUnitLbl = New System.Windows.Forms.Label()
        Me.His3AUnitLbl = New System.Windows.Forms.Label()
        Me.DB3AUnitLbl = New System.Windows.Forms.Label()
        Me.Der3AUnitLbl = New System.Windows.Forms.Label()
        Me.Int3AUnitLbl = New System.Windows.Forms.Label()
        Me.PB3AUnitLbl = New System.Windows.Forms.Label()
        Me.F4TCrossGrpBx = New System.Windows.Forms.GroupBox()
        Me.PidSetActiveLbl = New System.Windows.Forms.Label()
        Me.Crossover4TxBx = New System.Windows.Forms.TextBox()
        Me.Crossover3TxBx = New System.Windows.Forms.TextBox()
        Me.Crossover2TxBx = New System.Windows.Forms.TextBox()
        Me.Crossover1TxBx = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ZoneCmBx = New System.Windows.Forms.ComboBox()
        Me.ZoneLbl = New System.Windows.Forms.Label()
        Me.F4TPIDSetGrpBx = New System.Windows.Forms.GroupBox()
        Me.CPB1UnitLbl = New System.Windows.Forms.Label()
        Me.PB1ALbl = New System.Windows.Forms.Label()
        Me.PIDSet1GrpBx = New System.Windows.Forms.GroupBox()
        Me.PIDSet2GrpBx = New System.Windows.Forms.GroupBox()
        Me.His2BTxBx = New System.Windows.Forms.TextBox()
        Me.His2BLbl = New System.Windows.Forms.Label()
        Me.DB2BTxBx = New System.Windows.Forms.TextBox()
        Me.DB2BLbl = New System.Windows.Forms.Label()
        Me.Der2BTxBx = New System.Windows.Forms.TextBox()
        Me.Der2BLbl = New System.Windows.Forms.Label()
        Me.Int2BTxBx = New System.Windows.Forms.TextBox()
        Me.Int2BLbl = New System.Windows.Forms.Label()
        Me.PB2BTxBx = New System.Windows.Forms.TextBox()
        Me.PB2BLbl = New System.Windows.Forms.Label()
        Me.His2ATxBx = New System.Windows.Forms.TextBox()
        Me.His2ALbl = New System.Windows.Forms.Label()
        Me.DB2ATxBx = New System.Windows.Forms.TextBox()
        Me.DB2ALbl = New System.Windows.Forms.Label()
        Me.Der2ATxBx = New System.Windows.Forms.TextBox()
        Me.Der2ALbl = New System.Windows.Forms.Label()
        Me.Int2ATxBx = New System.Windows.Forms.TextBox()
        Me.Int2ALbl = New System.Windows.Forms.Label()
        Me.PidSetLbl2 = New System.Windows.Forms.Label()
        Me.PidSetCmBx2 = New System.Windows.Forms.ComboBox()
        Me.PB2ATxBx = New System.Windows.Forms.TextBox()
        Me.PB2ALbl = New System.Windows.Forms.Label()
        Me.His1BTxBx = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DB1BTxBx = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Der1BTxBx = New System.Windows.Forms.TextBox()
        Me.Der1BLbl = New System.Windows.Forms.Label()
        Me.Int1BTxBx = New System.Windows.Forms.TextBox()
        Me.Int1BLbl = New System.Windows.Forms.Label()
        Me.PB1BTxBx = New System.Windows.Forms.TextBox()
        Me.PB1BLbl = New System.Windows.Forms.Label()
        Me.His1ATxBx = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DB1ATxBx = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Der1ATxBx = New System.Windows.Forms.TextBox()
        Me.Der1ALbl = New System.Windows.Forms.Label()
        Me.Int1ATxBx = New System.Windows.Forms.TextBox()
        Me.Int1ALbl = New System.Windows.Forms.Label()
        Me.PidSetLbl1 = New System.Windows.Forms.Label()
        Me.PidSetCmBx1 = New System.Windows.Forms.ComboBox()
        Me.PB1ATxBx = New System.Windows.Forms.TextBox()
        Me.CascadeGrpBx = New System.Windows.Forms.GroupBox()
        Me.His3BTxBx = New System.Windows.Forms.TextBox()
        Me.CasHisBLbl = New System.Windows.Forms.Label()
        Me.DB3BTxBx = New System.Windows.Forms.TextBox()
        Me.CasDBBLbl = New System.Windows.Forms.Label()
        Me.Der3BTxBx = New System.Windows.Forms.TextBox()
        Me.CasDerBLbl = New System.Windows.Forms.Label()
        Me.CPB1TxBx = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.HPB1UnitLbl = New System.Windows.Forms.Label()
        Me.Int1TxBx = New System.Windows.Forms.TextBox()
        Me.Der1TxBx = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PIDCmBx1T = New System.Windows.Forms.ComboBox()
        Me.HPB1TxBx = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.CasInnerGrpBx = New System.Windows.Forms.GroupBox()
        Me.CPB2UnitLbl = New System.Windows.Forms.Label()
        Me.CPB2TxBx = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.HPB2UnitLbl = New System.Windows.Forms.Label()
        Me.Int2TxBx = New System.Windows.Forms.TextBox()
        Me.Der2TxBx = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.PIDCmBx2T = New System.Windows.Forms.ComboBox()
        Me.HPB2TxBx = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.CasOuterGrpBx = New System.Windows.Forms.GroupBox()
        Me.CPB3UnitLbl = New System.Windows.Forms.Label()
        Me.CPB3TxBx = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.HPB3UnitLbl = New System.Windows.Forms.Label()
        Me.Int3TxBx = New System.Windows.Forms.TextBox()
        Me.Der3TxBx = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.PIDCmBx3T = New System.Windows.Forms.ComboBox()
        Me.HPB3TxBx = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.PIDActiveLbl = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CrossOvrTypeCmBx = New System.Windows.Forms.ComboBox()
        Me.F4TCrossGrpBx.SuspendLayout()
        Me.F4TPIDSetGrpBx.SuspendLayout()
        Me.PIDSet1GrpBx.SuspendLayout()
        Me.PIDSet2GrpBx.SuspendLayout()
        Me.CascadeGrpBx.SuspendLayout()
        Me.CasInnerGrpBx.SuspendLayout()
        Me.CasOuterGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Int3BTxBx
        '
        Me.Int3BTxBx.Location = New System.Drawing.Point(255, 66)
        Me.Int3BTxBx.Name = "Int3BTxBx"
        Me.Int3BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int3BTxBx.TabIndex = 0
        '
        'CasIntBLbl
        '
        Me.CasIntBLbl.Location = New System.Drawing.Point(175, 69)
        Me.CasIntBLbl.Name = "CasIntBLbl"
        Me.CasIntBLbl.Size = New System.Drawing.Size(80, 18)
        Me.CasIntBLbl.TabIndex = 1
        Me.CasIntBLbl.Text = "Integral B"
        '
        'PB3BTxBx
        '
        Me.PB3BTxBx.Location = New System.Drawing.Point(255, 42)
        Me.PB3BTxBx.Name = "PB3BTxBx"
        Me.PB3BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB3BTxBx.TabIndex = 2
        '
        'CasPBBLbl
        '
        Me.CasPBBLbl.Location = New System.Drawing.Point(175, 45)
        Me.CasPBBLbl.Name = "CasPBBLbl"
        Me.CasPBBLbl.Size = New System.Drawing.Size(80, 18)
        Me.CasPBBLbl.TabIndex = 3
        Me.CasPBBLbl.Text = "Prop Band B"
        '
        'His3ATxBx
        '
        Me.His3ATxBx.Location = New System.Drawing.Point(88, 138)
        Me.His3ATxBx.Name = "His3ATxBx"
        Me.His3ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.His3ATxBx.TabIndex = 4
        '
        'CasHisALbl
        '
        Me.CasHisALbl.Location = New System.Drawing.Point(8, 141)
        Me.CasHisALbl.Name = "CasHisALbl"
        Me.CasHisALbl.Size = New System.Drawing.Size(80, 18)
        Me.CasHisALbl.TabIndex = 5
        Me.CasHisALbl.Text = "Hysteresis A"
        '
        'DB3ATxBx
        '
        Me.DB3ATxBx.Location = New System.Drawing.Point(88, 114)
        Me.DB3ATxBx.Name = "DB3ATxBx"
        Me.DB3ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB3ATxBx.TabIndex = 6
        '
        'CasDBALbl
        '
        Me.CasDBALbl.Location = New System.Drawing.Point(8, 117)
        Me.CasDBALbl.Name = "CasDBALbl"
        Me.CasDBALbl.Size = New System.Drawing.Size(80, 18)
        Me.CasDBALbl.TabIndex = 7
        Me.CasDBALbl.Text = "Dead Band A"
        '
        'Der3ATxBx
        '
        Me.Der3ATxBx.Location = New System.Drawing.Point(88, 90)
        Me.Der3ATxBx.Name = "Der3ATxBx"
        Me.Der3ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der3ATxBx.TabIndex = 8
        '
        'CasDerALbl
        '
        Me.CasDerALbl.Location = New System.Drawing.Point(8, 93)
        Me.CasDerALbl.Name = "CasDerALbl"
        Me.CasDerALbl.Size = New System.Drawing.Size(80, 18)
        Me.CasDerALbl.TabIndex = 9
        Me.CasDerALbl.Text = "Derivative A"
        '
        'Int3ATxBx
        '
        Me.Int3ATxBx.Location = New System.Drawing.Point(88, 66)
        Me.Int3ATxBx.Name = "Int3ATxBx"
        Me.Int3ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int3ATxBx.TabIndex = 10
        '
        'CasIntALbl
        '
        Me.CasIntALbl.Location = New System.Drawing.Point(8, 69)
        Me.CasIntALbl.Name = "CasIntALbl"
        Me.CasIntALbl.Size = New System.Drawing.Size(80, 18)
        Me.CasIntALbl.TabIndex = 11
        Me.CasIntALbl.Text = "Integral A"
        '
        'CascadeLbl
        '
        Me.CascadeLbl.Location = New System.Drawing.Point(8, 19)
        Me.CascadeLbl.Name = "CascadeLbl"
        Me.CascadeLbl.Size = New System.Drawing.Size(80, 18)
        Me.CascadeLbl.TabIndex = 12
        Me.CascadeLbl.Text = "PID Set"
        '
        'PidSetCmBx3
        '
        Me.PidSetCmBx3.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx3.Location = New System.Drawing.Point(88, 16)
        Me.PidSetCmBx3.Name = "PidSetCmBx3"
        Me.PidSetCmBx3.Size = New System.Drawing.Size(80, 24)
        Me.PidSetCmBx3.TabIndex = 13
        '
        'PB3ATxBx
        '
        Me.PB3ATxBx.Location = New System.Drawing.Point(88, 42)
        Me.PB3ATxBx.Name = "PB3ATxBx"
        Me.PB3ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB3ATxBx.TabIndex = 14
        '
        'CasPBALbl
        '
        Me.CasPBALbl.Location = New System.Drawing.Point(8, 45)
        Me.CasPBALbl.Name = "CasPBALbl"
        Me.CasPBALbl.Size = New System.Drawing.Size(80, 18)
        Me.CasPBALbl.TabIndex = 15
        Me.CasPBALbl.Text = "Prop Band A"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Location = New System.Drawing.Point(8, 8)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(100, 26)
        Me.ReturnBtn.TabIndex = 16
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'His1AUnitLbl
        '
        Me.His1AUnitLbl.Location = New System.Drawing.Point(145, 141)
        Me.His1AUnitLbl.Name = "His1AUnitLbl"
        Me.His1AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His1AUnitLbl.TabIndex = 17
        Me.His1AUnitLbl.Text = ""
        '
        'DB1AUnitLbl
        '
        Me.DB1AUnitLbl.Location = New System.Drawing.Point(145, 117)
        Me.DB1AUnitLbl.Name = "DB1AUnitLbl"
        Me.DB1AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB1AUnitLbl.TabIndex = 18
        Me.DB1AUnitLbl.Text = ""
        '
        'Der1AUnitLbl
        '
        Me.Der1AUnitLbl.Location = New System.Drawing.Point(145, 93)
        Me.Der1AUnitLbl.Name = "Der1AUnitLbl"
        Me.Der1AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der1AUnitLbl.TabIndex = 19
        Me.Der1AUnitLbl.Text = ""
        '
        'Int1AUnitLbl
        '
        Me.Int1AUnitLbl.Location = New System.Drawing.Point(145, 69)
        Me.Int1AUnitLbl.Name = "Int1AUnitLbl"
        Me.Int1AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int1AUnitLbl.TabIndex = 20
        Me.Int1AUnitLbl.Text = ""
        '
        'PB1AUnitLbl
        '
        Me.PB1AUnitLbl.Location = New System.Drawing.Point(145, 45)
        Me.PB1AUnitLbl.Name = "PB1AUnitLbl"
        Me.PB1AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB1AUnitLbl.TabIndex = 21
        Me.PB1AUnitLbl.Text = ""
        '
        'His1BUnitLbl
        '
        Me.His1BUnitLbl.Location = New System.Drawing.Point(312, 141)
        Me.His1BUnitLbl.Name = "His1BUnitLbl"
        Me.His1BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His1BUnitLbl.TabIndex = 22
        Me.His1BUnitLbl.Text = ""
        '
        'DB1BUnitLbl
        '
        Me.DB1BUnitLbl.Location = New System.Drawing.Point(312, 117)
        Me.DB1BUnitLbl.Name = "DB1BUnitLbl"
        Me.DB1BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB1BUnitLbl.TabIndex = 23
        Me.DB1BUnitLbl.Text = ""
        '
        'Der1BUnitLbl
        '
        Me.Der1BUnitLbl.Location = New System.Drawing.Point(312, 93)
        Me.Der1BUnitLbl.Name = "Der1BUnitLbl"
        Me.Der1BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der1BUnitLbl.TabIndex = 24
        Me.Der1BUnitLbl.Text = ""
        '
        'Int1BUnitLbl
        '
        Me.Int1BUnitLbl.Location = New System.Drawing.Point(312, 69)
        Me.Int1BUnitLbl.Name = "Int1BUnitLbl"
        Me.Int1BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int1BUnitLbl.TabIndex = 25
        Me.Int1BUnitLbl.Text = ""
        '
        'PB1BUnitLbl
        '
        Me.PB1BUnitLbl.Location = New System.Drawing.Point(312, 45)
        Me.PB1BUnitLbl.Name = "PB1BUnitLbl"
        Me.PB1BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB1BUnitLbl.TabIndex = 26
        Me.PB1BUnitLbl.Text = ""
        '
        'His2BUnitLbl
        '
        Me.His2BUnitLbl.Location = New System.Drawing.Point(312, 141)
        Me.His2BUnitLbl.Name = "His2BUnitLbl"
        Me.His2BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His2BUnitLbl.TabIndex = 27
        Me.His2BUnitLbl.Text = ""
        '
        'DB2BUnitLbl
        '
        Me.DB2BUnitLbl.Location = New System.Drawing.Point(312, 117)
        Me.DB2BUnitLbl.Name = "DB2BUnitLbl"
        Me.DB2BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB2BUnitLbl.TabIndex = 28
        Me.DB2BUnitLbl.Text = ""
        '
        'Der2BUnitLbl
        '
        Me.Der2BUnitLbl.Location = New System.Drawing.Point(312, 93)
        Me.Der2BUnitLbl.Name = "Der2BUnitLbl"
        Me.Der2BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der2BUnitLbl.TabIndex = 29
        Me.Der2BUnitLbl.Text = ""
        '
        'Int2BUnitLbl
        '
        Me.Int2BUnitLbl.Location = New System.Drawing.Point(312, 69)
        Me.Int2BUnitLbl.Name = "Int2BUnitLbl"
        Me.Int2BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int2BUnitLbl.TabIndex = 30
        Me.Int2BUnitLbl.Text = ""
        '
        'PB2BUnitLbl
        '
        Me.PB2BUnitLbl.Location = New System.Drawing.Point(312, 45)
        Me.PB2BUnitLbl.Name = "PB2BUnitLbl"
        Me.PB2BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB2BUnitLbl.TabIndex = 31
        Me.PB2BUnitLbl.Text = ""
        '
        'His2AUnitLbl
        '
        Me.His2AUnitLbl.Location = New System.Drawing.Point(145, 141)
        Me.His2AUnitLbl.Name = "His2AUnitLbl"
        Me.His2AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His2AUnitLbl.TabIndex = 32
        Me.His2AUnitLbl.Text = ""
        '
        'DB2AUnitLbl
        '
        Me.DB2AUnitLbl.Location = New System.Drawing.Point(145, 117)
        Me.DB2AUnitLbl.Name = "DB2AUnitLbl"
        Me.DB2AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB2AUnitLbl.TabIndex = 33
        Me.DB2AUnitLbl.Text = ""
        '
        'Der2AUnitLbl
        '
        Me.Der2AUnitLbl.Location = New System.Drawing.Point(145, 93)
        Me.Der2AUnitLbl.Name = "Der2AUnitLbl"
        Me.Der2AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der2AUnitLbl.TabIndex = 34
        Me.Der2AUnitLbl.Text = ""
        '
        'Int2AUnitLbl
        '
        Me.Int2AUnitLbl.Location = New System.Drawing.Point(145, 69)
        Me.Int2AUnitLbl.Name = "Int2AUnitLbl"
        Me.Int2AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int2AUnitLbl.TabIndex = 35
        Me.Int2AUnitLbl.Text = ""
        '
        'PB2AUnitLbl
        '
        Me.PB2AUnitLbl.Location = New System.Drawing.Point(145, 45)
        Me.PB2AUnitLbl.Name = "PB2AUnitLbl"
        Me.PB2AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB2AUnitLbl.TabIndex = 36
        Me.PB2AUnitLbl.Text = ""
        '
        'His3BUnitLbl
        '
        Me.His3BUnitLbl.Location = New System.Drawing.Point(312, 141)
        Me.His3BUnitLbl.Name = "His3BUnitLbl"
        Me.His3BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His3BUnitLbl.TabIndex = 37
        Me.His3BUnitLbl.Text = ""
        '
        'DB3BUnitLbl
        '
        Me.DB3BUnitLbl.Location = New System.Drawing.Point(312, 117)
        Me.DB3BUnitLbl.Name = "DB3BUnitLbl"
        Me.DB3BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB3BUnitLbl.TabIndex = 38
        Me.DB3BUnitLbl.Text = ""
        '
        'Der3BUnitLbl
        '
        Me.Der3BUnitLbl.Location = New System.Drawing.Point(312, 93)
        Me.Der3BUnitLbl.Name = "Der3BUnitLbl"
        Me.Der3BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der3BUnitLbl.TabIndex = 39
        Me.Der3BUnitLbl.Text = ""
        '
        'Int3BUnitLbl
        '
        Me.Int3BUnitLbl.Location = New System.Drawing.Point(312, 69)
        Me.Int3BUnitLbl.Name = "Int3BUnitLbl"
        Me.Int3BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int3BUnitLbl.TabIndex = 40
        Me.Int3BUnitLbl.Text = ""
        '
        'PB3BUnitLbl
        '
        Me.PB3BUnitLbl.Location = New System.Drawing.Point(312, 45)
        Me.PB3BUnitLbl.Name = "PB3BUnitLbl"
        Me.PB3BUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB3BUnitLbl.TabIndex = 41
        Me.PB3BUnitLbl.Text = ""
        '
        'His3AUnitLbl
        '
        Me.His3AUnitLbl.Location = New System.Drawing.Point(145, 141)
        Me.His3AUnitLbl.Name = "His3AUnitLbl"
        Me.His3AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.His3AUnitLbl.TabIndex = 42
        Me.His3AUnitLbl.Text = ""
        '
        'DB3AUnitLbl
        '
        Me.DB3AUnitLbl.Location = New System.Drawing.Point(145, 117)
        Me.DB3AUnitLbl.Name = "DB3AUnitLbl"
        Me.DB3AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.DB3AUnitLbl.TabIndex = 43
        Me.DB3AUnitLbl.Text = ""
        '
        'Der3AUnitLbl
        '
        Me.Der3AUnitLbl.Location = New System.Drawing.Point(145, 93)
        Me.Der3AUnitLbl.Name = "Der3AUnitLbl"
        Me.Der3AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Der3AUnitLbl.TabIndex = 44
        Me.Der3AUnitLbl.Text = ""
        '
        'Int3AUnitLbl
        '
        Me.Int3AUnitLbl.Location = New System.Drawing.Point(145, 69)
        Me.Int3AUnitLbl.Name = "Int3AUnitLbl"
        Me.Int3AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.Int3AUnitLbl.TabIndex = 45
        Me.Int3AUnitLbl.Text = ""
        '
        'PB3AUnitLbl
        '
        Me.PB3AUnitLbl.Location = New System.Drawing.Point(145, 45)
        Me.PB3AUnitLbl.Name = "PB3AUnitLbl"
        Me.PB3AUnitLbl.Size = New System.Drawing.Size(28, 18)
        Me.PB3AUnitLbl.TabIndex = 46
        Me.PB3AUnitLbl.Text = ""
        '
        'F4TCrossGrpBx
        '
        Me.F4TCrossGrpBx.Controls.Add(Me.Crossover4TxBx)
        Me.F4TCrossGrpBx.Controls.Add(Me.Crossover3TxBx)
        Me.F4TCrossGrpBx.Controls.Add(Me.Crossover2TxBx)
        Me.F4TCrossGrpBx.Controls.Add(Me.Crossover1TxBx)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label9)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label8)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label3)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label2)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label1)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label42)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label41)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label40)
        Me.F4TCrossGrpBx.Controls.Add(Me.Label39)
        Me.F4TCrossGrpBx.Controls.Add(Me.CrossOvrTypeCmBx)
        Me.F4TCrossGrpBx.Location = New System.Drawing.Point(8, 228)
        Me.F4TCrossGrpBx.Name = "F4TCrossGrpBx"
        Me.F4TCrossGrpBx.Size = New System.Drawing.Size(298, 159)
        Me.F4TCrossGrpBx.TabIndex = 47
        Me.F4TCrossGrpBx.Text = "PID Set Crossover"
        '
        'PidSetActiveLbl
        '
        Me.PidSetActiveLbl.Location = New System.Drawing.Point(170, 37)
        Me.PidSetActiveLbl.Name = "PidSetActiveLbl"
        Me.PidSetActiveLbl.Size = New System.Drawing.Size(40, 18)
        Me.PidSetActiveLbl.TabIndex = 48
        Me.PidSetActiveLbl.Text = "Active"
        '
        'Crossover4TxBx
        '
        Me.Crossover4TxBx.Location = New System.Drawing.Point(105, 110)
        Me.Crossover4TxBx.Name = "Crossover4TxBx"
        Me.Crossover4TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Crossover4TxBx.TabIndex = 49
        '
        'Crossover3TxBx
        '
        Me.Crossover3TxBx.Location = New System.Drawing.Point(105, 86)
        Me.Crossover3TxBx.Name = "Crossover3TxBx"
        Me.Crossover3TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Crossover3TxBx.TabIndex = 50
        '
        'Crossover2TxBx
        '
        Me.Crossover2TxBx.Location = New System.Drawing.Point(105, 62)
        Me.Crossover2TxBx.Name = "Crossover2TxBx"
        Me.Crossover2TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Crossover2TxBx.TabIndex = 51
        '
        'Crossover1TxBx
        '
        Me.Crossover1TxBx.Location = New System.Drawing.Point(105, 38)
        Me.Crossover1TxBx.Name = "Crossover1TxBx"
        Me.Crossover1TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Crossover1TxBx.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 18)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Crossover Type"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(95, 18)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "Crossover 1"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 18)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Crossover 2"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 18)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Crossover 3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 113)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 18)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Crossover 4"
        '
        'ZoneCmBx
        '
        Me.ZoneCmBx.Location = New System.Drawing.Point(95, 10)
        Me.ZoneCmBx.Name = "ZoneCmBx"
        Me.ZoneCmBx.Size = New System.Drawing.Size(130, 24)
        Me.ZoneCmBx.TabIndex = 58
        '
        'ZoneLbl
        '
        Me.ZoneLbl.Location = New System.Drawing.Point(8, 13)
        Me.ZoneLbl.Name = "ZoneLbl"
        Me.ZoneLbl.Size = New System.Drawing.Size(85, 18)
        Me.ZoneLbl.TabIndex = 59
        Me.ZoneLbl.Text = "Zone"
        '
        'F4TPIDSetGrpBx
        '
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PidSetActiveLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.ZoneCmBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.ZoneLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CPB1UnitLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CPB1TxBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label27)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label18)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label19)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.HPB1UnitLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Int1TxBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Der1TxBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label29)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label30)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label31)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PIDCmBx1T)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.HPB1TxBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.Label32)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PIDActiveLbl)
        Me.F4TPIDSetGrpBx.Location = New System.Drawing.Point(8, 40)
        Me.F4TPIDSetGrpBx.Name = "F4TPIDSetGrpBx"
        Me.F4TPIDSetGrpBx.Size = New System.Drawing.Size(270, 180)
        Me.F4TPIDSetGrpBx.TabIndex = 60
        Me.F4TPIDSetGrpBx.Text = "PID Sets"
        '
        'CPB1UnitLbl
        '
        Me.CPB1UnitLbl.Location = New System.Drawing.Point(174, 85)
        Me.CPB1UnitLbl.Name = "CPB1UnitLbl"
        Me.CPB1UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.CPB1UnitLbl.TabIndex = 61
        Me.CPB1UnitLbl.Text = ""
        '
        'PB1ALbl
        '
        Me.PB1ALbl.Location = New System.Drawing.Point(8, 45)
        Me.PB1ALbl.Name = "PB1ALbl"
        Me.PB1ALbl.Size = New System.Drawing.Size(80, 18)
        Me.PB1ALbl.TabIndex = 62
        Me.PB1ALbl.Text = "Prop Band A"
        '
        'PIDSet1GrpBx
        '
        Me.PIDSet1GrpBx.Controls.Add(Me.His1AUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.DB1AUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1AUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1AUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1AUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.His1BUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.DB1BUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1BUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1BUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1BUnitLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1ALbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.His1BTxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Label6)
        Me.PIDSet1GrpBx.Controls.Add(Me.DB1BTxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Label7)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1BTxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1BLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1BTxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1BLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1BTxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1BLbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.His1ATxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Label5)
        Me.PIDSet1GrpBx.Controls.Add(Me.DB1ATxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Label4)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1ATxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Der1ALbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1ATxBx)
        Me.PIDSet1GrpBx.Controls.Add(Me.Int1ALbl)
        Me.PIDSet1GrpBx.Controls.Add(Me.PidSetLbl1)
        Me.PIDSet1GrpBx.Controls.Add(Me.PidSetCmBx1)
        Me.PIDSet1GrpBx.Controls.Add(Me.PB1ATxBx)
        Me.PIDSet1GrpBx.Location = New System.Drawing.Point(8, 40)
        Me.PIDSet1GrpBx.Name = "PIDSet1GrpBx"
        Me.PIDSet1GrpBx.Size = New System.Drawing.Size(404, 212)
        Me.PIDSet1GrpBx.TabIndex = 63
        Me.PIDSet1GrpBx.Text = "PID Settings 1"
        '
        'PIDSet2GrpBx
        '
        Me.PIDSet2GrpBx.Controls.Add(Me.His2BUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2BUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2BUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2BUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2BUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.His2AUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2AUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2AUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2AUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2AUnitLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.His2BTxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.His2BLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2BTxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2BLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2BTxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2BLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2BTxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2BLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2BTxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2BLbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.His2ATxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.His2ALbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2ATxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.DB2ALbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2ATxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.Der2ALbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2ATxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.Int2ALbl)
        Me.PIDSet2GrpBx.Controls.Add(Me.PidSetLbl2)
        Me.PIDSet2GrpBx.Controls.Add(Me.PidSetCmBx2)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2ATxBx)
        Me.PIDSet2GrpBx.Controls.Add(Me.PB2ALbl)
        Me.PIDSet2GrpBx.Location = New System.Drawing.Point(420, 40)
        Me.PIDSet2GrpBx.Name = "PIDSet2GrpBx"
        Me.PIDSet2GrpBx.Size = New System.Drawing.Size(404, 212)
        Me.PIDSet2GrpBx.TabIndex = 64
        Me.PIDSet2GrpBx.Text = "PID Settings 2"
        '
        'His2BTxBx
        '
        Me.His2BTxBx.Location = New System.Drawing.Point(255, 138)
        Me.His2BTxBx.Name = "His2BTxBx"
        Me.His2BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.His2BTxBx.TabIndex = 65
        '
        'His2BLbl
        '
        Me.His2BLbl.Location = New System.Drawing.Point(175, 141)
        Me.His2BLbl.Name = "His2BLbl"
        Me.His2BLbl.Size = New System.Drawing.Size(80, 18)
        Me.His2BLbl.TabIndex = 66
        Me.His2BLbl.Text = "Hysteresis B"
        '
        'DB2BTxBx
        '
        Me.DB2BTxBx.Location = New System.Drawing.Point(255, 114)
        Me.DB2BTxBx.Name = "DB2BTxBx"
        Me.DB2BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB2BTxBx.TabIndex = 67
        '
        'DB2BLbl
        '
        Me.DB2BLbl.Location = New System.Drawing.Point(175, 117)
        Me.DB2BLbl.Name = "DB2BLbl"
        Me.DB2BLbl.Size = New System.Drawing.Size(80, 18)
        Me.DB2BLbl.TabIndex = 68
        Me.DB2BLbl.Text = "Dead Band B"
        '
        'Der2BTxBx
        '
        Me.Der2BTxBx.Location = New System.Drawing.Point(255, 90)
        Me.Der2BTxBx.Name = "Der2BTxBx"
        Me.Der2BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der2BTxBx.TabIndex = 69
        '
        'Der2BLbl
        '
        Me.Der2BLbl.Location = New System.Drawing.Point(175, 93)
        Me.Der2BLbl.Name = "Der2BLbl"
        Me.Der2BLbl.Size = New System.Drawing.Size(80, 18)
        Me.Der2BLbl.TabIndex = 70
        Me.Der2BLbl.Text = "Derivative B"
        '
        'Int2BTxBx
        '
        Me.Int2BTxBx.Location = New System.Drawing.Point(255, 66)
        Me.Int2BTxBx.Name = "Int2BTxBx"
        Me.Int2BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int2BTxBx.TabIndex = 71
        '
        'Int2BLbl
        '
        Me.Int2BLbl.Location = New System.Drawing.Point(175, 69)
        Me.Int2BLbl.Name = "Int2BLbl"
        Me.Int2BLbl.Size = New System.Drawing.Size(80, 18)
        Me.Int2BLbl.TabIndex = 72
        Me.Int2BLbl.Text = "Integral B"
        '
        'PB2BTxBx
        '
        Me.PB2BTxBx.Location = New System.Drawing.Point(255, 42)
        Me.PB2BTxBx.Name = "PB2BTxBx"
        Me.PB2BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB2BTxBx.TabIndex = 73
        '
        'PB2BLbl
        '
        Me.PB2BLbl.Location = New System.Drawing.Point(175, 45)
        Me.PB2BLbl.Name = "PB2BLbl"
        Me.PB2BLbl.Size = New System.Drawing.Size(80, 18)
        Me.PB2BLbl.TabIndex = 74
        Me.PB2BLbl.Text = "Prop Band B"
        '
        'His2ATxBx
        '
        Me.His2ATxBx.Location = New System.Drawing.Point(88, 138)
        Me.His2ATxBx.Name = "His2ATxBx"
        Me.His2ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.His2ATxBx.TabIndex = 75
        '
        'His2ALbl
        '
        Me.His2ALbl.Location = New System.Drawing.Point(8, 141)
        Me.His2ALbl.Name = "His2ALbl"
        Me.His2ALbl.Size = New System.Drawing.Size(80, 18)
        Me.His2ALbl.TabIndex = 76
        Me.His2ALbl.Text = "Hysteresis A"
        '
        'DB2ATxBx
        '
        Me.DB2ATxBx.Location = New System.Drawing.Point(88, 114)
        Me.DB2ATxBx.Name = "DB2ATxBx"
        Me.DB2ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB2ATxBx.TabIndex = 77
        '
        'DB2ALbl
        '
        Me.DB2ALbl.Location = New System.Drawing.Point(8, 117)
        Me.DB2ALbl.Name = "DB2ALbl"
        Me.DB2ALbl.Size = New System.Drawing.Size(80, 18)
        Me.DB2ALbl.TabIndex = 78
        Me.DB2ALbl.Text = "Dead Band A"
        '
        'Der2ATxBx
        '
        Me.Der2ATxBx.Location = New System.Drawing.Point(88, 90)
        Me.Der2ATxBx.Name = "Der2ATxBx"
        Me.Der2ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der2ATxBx.TabIndex = 79
        '
        'Der2ALbl
        '
        Me.Der2ALbl.Location = New System.Drawing.Point(8, 93)
        Me.Der2ALbl.Name = "Der2ALbl"
        Me.Der2ALbl.Size = New System.Drawing.Size(80, 18)
        Me.Der2ALbl.TabIndex = 80
        Me.Der2ALbl.Text = "Derivative A"
        '
        'Int2ATxBx
        '
        Me.Int2ATxBx.Location = New System.Drawing.Point(88, 66)
        Me.Int2ATxBx.Name = "Int2ATxBx"
        Me.Int2ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int2ATxBx.TabIndex = 81
        '
        'Int2ALbl
        '
        Me.Int2ALbl.Location = New System.Drawing.Point(8, 69)
        Me.Int2ALbl.Name = "Int2ALbl"
        Me.Int2ALbl.Size = New System.Drawing.Size(80, 18)
        Me.Int2ALbl.TabIndex = 82
        Me.Int2ALbl.Text = "Integral A"
        '
        'PidSetLbl2
        '
        Me.PidSetLbl2.Location = New System.Drawing.Point(8, 19)
        Me.PidSetLbl2.Name = "PidSetLbl2"
        Me.PidSetLbl2.Size = New System.Drawing.Size(80, 18)
        Me.PidSetLbl2.TabIndex = 83
        Me.PidSetLbl2.Text = "PID Set"
        '
        'PidSetCmBx2
        '
        Me.PidSetCmBx2.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx2.Location = New System.Drawing.Point(88, 16)
        Me.PidSetCmBx2.Name = "PidSetCmBx2"
        Me.PidSetCmBx2.Size = New System.Drawing.Size(80, 24)
        Me.PidSetCmBx2.TabIndex = 84
        '
        'PB2ATxBx
        '
        Me.PB2ATxBx.Location = New System.Drawing.Point(88, 42)
        Me.PB2ATxBx.Name = "PB2ATxBx"
        Me.PB2ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB2ATxBx.TabIndex = 85
        '
        'PB2ALbl
        '
        Me.PB2ALbl.Location = New System.Drawing.Point(8, 45)
        Me.PB2ALbl.Name = "PB2ALbl"
        Me.PB2ALbl.Size = New System.Drawing.Size(80, 18)
        Me.PB2ALbl.TabIndex = 86
        Me.PB2ALbl.Text = "Prop Band A"
        '
        'His1BTxBx
        '
        Me.His1BTxBx.Location = New System.Drawing.Point(255, 138)
        Me.His1BTxBx.Name = "His1BTxBx"
        Me.His1BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.His1BTxBx.TabIndex = 87
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(175, 141)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 18)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Hysteresis B"
        '
        'DB1BTxBx
        '
        Me.DB1BTxBx.Location = New System.Drawing.Point(255, 114)
        Me.DB1BTxBx.Name = "DB1BTxBx"
        Me.DB1BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB1BTxBx.TabIndex = 89
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(175, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 18)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = "Dead Band B"
        '
        'Der1BTxBx
        '
        Me.Der1BTxBx.Location = New System.Drawing.Point(255, 90)
        Me.Der1BTxBx.Name = "Der1BTxBx"
        Me.Der1BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der1BTxBx.TabIndex = 91
        '
        'Der1BLbl
        '
        Me.Der1BLbl.Location = New System.Drawing.Point(175, 93)
        Me.Der1BLbl.Name = "Der1BLbl"
        Me.Der1BLbl.Size = New System.Drawing.Size(80, 18)
        Me.Der1BLbl.TabIndex = 92
        Me.Der1BLbl.Text = "Derivative B"
        '
        'Int1BTxBx
        '
        Me.Int1BTxBx.Location = New System.Drawing.Point(255, 66)
        Me.Int1BTxBx.Name = "Int1BTxBx"
        Me.Int1BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int1BTxBx.TabIndex = 93
        '
        'Int1BLbl
        '
        Me.Int1BLbl.Location = New System.Drawing.Point(175, 69)
        Me.Int1BLbl.Name = "Int1BLbl"
        Me.Int1BLbl.Size = New System.Drawing.Size(80, 18)
        Me.Int1BLbl.TabIndex = 94
        Me.Int1BLbl.Text = "Integral B"
        '
        'PB1BTxBx
        '
        Me.PB1BTxBx.Location = New System.Drawing.Point(255, 42)
        Me.PB1BTxBx.Name = "PB1BTxBx"
        Me.PB1BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB1BTxBx.TabIndex = 95
        '
        'PB1BLbl
        '
        Me.PB1BLbl.Location = New System.Drawing.Point(175, 45)
        Me.PB1BLbl.Name = "PB1BLbl"
        Me.PB1BLbl.Size = New System.Drawing.Size(80, 18)
        Me.PB1BLbl.TabIndex = 96
        Me.PB1BLbl.Text = "Prop Band B"
        '
        'His1ATxBx
        '
        Me.His1ATxBx.Location = New System.Drawing.Point(88, 138)
        Me.His1ATxBx.Name = "His1ATxBx"
        Me.His1ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.His1ATxBx.TabIndex = 97
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "Hysteresis A"
        '
        'DB1ATxBx
        '
        Me.DB1ATxBx.Location = New System.Drawing.Point(88, 114)
        Me.DB1ATxBx.Name = "DB1ATxBx"
        Me.DB1ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB1ATxBx.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 18)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Dead Band A"
        '
        'Der1ATxBx
        '
        Me.Der1ATxBx.Location = New System.Drawing.Point(88, 90)
        Me.Der1ATxBx.Name = "Der1ATxBx"
        Me.Der1ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der1ATxBx.TabIndex = 101
        '
        'Der1ALbl
        '
        Me.Der1ALbl.Location = New System.Drawing.Point(8, 93)
        Me.Der1ALbl.Name = "Der1ALbl"
        Me.Der1ALbl.Size = New System.Drawing.Size(80, 18)
        Me.Der1ALbl.TabIndex = 102
        Me.Der1ALbl.Text = "Derivative A"
        '
        'Int1ATxBx
        '
        Me.Int1ATxBx.Location = New System.Drawing.Point(88, 66)
        Me.Int1ATxBx.Name = "Int1ATxBx"
        Me.Int1ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.Int1ATxBx.TabIndex = 103
        '
        'Int1ALbl
        '
        Me.Int1ALbl.Location = New System.Drawing.Point(8, 69)
        Me.Int1ALbl.Name = "Int1ALbl"
        Me.Int1ALbl.Size = New System.Drawing.Size(80, 18)
        Me.Int1ALbl.TabIndex = 104
        Me.Int1ALbl.Text = "Integral A"
        '
        'PidSetLbl1
        '
        Me.PidSetLbl1.Location = New System.Drawing.Point(8, 19)
        Me.PidSetLbl1.Name = "PidSetLbl1"
        Me.PidSetLbl1.Size = New System.Drawing.Size(80, 18)
        Me.PidSetLbl1.TabIndex = 105
        Me.PidSetLbl1.Text = "PID Set"
        '
        'PidSetCmBx1
        '
        Me.PidSetCmBx1.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx1.Location = New System.Drawing.Point(88, 16)
        Me.PidSetCmBx1.Name = "PidSetCmBx1"
        Me.PidSetCmBx1.Size = New System.Drawing.Size(80, 24)
        Me.PidSetCmBx1.TabIndex = 106
        '
        'PB1ATxBx
        '
        Me.PB1ATxBx.Location = New System.Drawing.Point(88, 42)
        Me.PB1ATxBx.Name = "PB1ATxBx"
        Me.PB1ATxBx.Size = New System.Drawing.Size(55, 22)
        Me.PB1ATxBx.TabIndex = 107
        '
        'CascadeGrpBx
        '
        Me.CascadeGrpBx.Controls.Add(Me.Int3BTxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasIntBLbl)
        Me.CascadeGrpBx.Controls.Add(Me.PB3BTxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasPBBLbl)
        Me.CascadeGrpBx.Controls.Add(Me.His3ATxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasHisALbl)
        Me.CascadeGrpBx.Controls.Add(Me.DB3ATxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasDBALbl)
        Me.CascadeGrpBx.Controls.Add(Me.Der3ATxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasDerALbl)
        Me.CascadeGrpBx.Controls.Add(Me.Int3ATxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasIntALbl)
        Me.CascadeGrpBx.Controls.Add(Me.CascadeLbl)
        Me.CascadeGrpBx.Controls.Add(Me.PidSetCmBx3)
        Me.CascadeGrpBx.Controls.Add(Me.PB3ATxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasPBALbl)
        Me.CascadeGrpBx.Controls.Add(Me.His3BUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.DB3BUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.Der3BUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.Int3BUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.PB3BUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.His3AUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.DB3AUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.Der3AUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.Int3AUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.PB3AUnitLbl)
        Me.CascadeGrpBx.Controls.Add(Me.His3BTxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasHisBLbl)
        Me.CascadeGrpBx.Controls.Add(Me.DB3BTxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasDBBLbl)
        Me.CascadeGrpBx.Controls.Add(Me.Der3BTxBx)
        Me.CascadeGrpBx.Controls.Add(Me.CasDerBLbl)
        Me.CascadeGrpBx.Location = New System.Drawing.Point(8, 260)
        Me.CascadeGrpBx.Name = "CascadeGrpBx"
        Me.CascadeGrpBx.Size = New System.Drawing.Size(402, 212)
        Me.CascadeGrpBx.TabIndex = 108
        Me.CascadeGrpBx.Text = "Cascade Settings"
        '
        'His3BTxBx
        '
        Me.His3BTxBx.Location = New System.Drawing.Point(255, 138)
        Me.His3BTxBx.Name = "His3BTxBx"
        Me.His3BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.His3BTxBx.TabIndex = 109
        '
        'CasHisBLbl
        '
        Me.CasHisBLbl.Location = New System.Drawing.Point(175, 141)
        Me.CasHisBLbl.Name = "CasHisBLbl"
        Me.CasHisBLbl.Size = New System.Drawing.Size(80, 18)
        Me.CasHisBLbl.TabIndex = 110
        Me.CasHisBLbl.Text = "Hysteresis B"
        '
        'DB3BTxBx
        '
        Me.DB3BTxBx.Location = New System.Drawing.Point(255, 114)
        Me.DB3BTxBx.Name = "DB3BTxBx"
        Me.DB3BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.DB3BTxBx.TabIndex = 111
        '
        'CasDBBLbl
        '
        Me.CasDBBLbl.Location = New System.Drawing.Point(175, 117)
        Me.CasDBBLbl.Name = "CasDBBLbl"
        Me.CasDBBLbl.Size = New System.Drawing.Size(80, 18)
        Me.CasDBBLbl.TabIndex = 112
        Me.CasDBBLbl.Text = "Dead Band B"
        '
        'Der3BTxBx
        '
        Me.Der3BTxBx.Location = New System.Drawing.Point(255, 90)
        Me.Der3BTxBx.Name = "Der3BTxBx"
        Me.Der3BTxBx.Size = New System.Drawing.Size(55, 22)
        Me.Der3BTxBx.TabIndex = 113
        '
        'CasDerBLbl
        '
        Me.CasDerBLbl.Location = New System.Drawing.Point(175, 93)
        Me.CasDerBLbl.Name = "CasDerBLbl"
        Me.CasDerBLbl.Size = New System.Drawing.Size(80, 18)
        Me.CasDerBLbl.TabIndex = 114
        Me.CasDerBLbl.Text = "Derivative B"
        '
        'CPB1TxBx
        '
        Me.CPB1TxBx.Location = New System.Drawing.Point(95, 82)
        Me.CPB1TxBx.Name = "CPB1TxBx"
        Me.CPB1TxBx.Size = New System.Drawing.Size(75, 22)
        Me.CPB1TxBx.TabIndex = 115
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(8, 61)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 18)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = "Heat Prop Band"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 85)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(85, 18)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = "Cool Prop Band"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(8, 109)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(85, 18)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = "Integral"
        '
        'HPB1UnitLbl
        '
        Me.HPB1UnitLbl.Location = New System.Drawing.Point(174, 61)
        Me.HPB1UnitLbl.Name = "HPB1UnitLbl"
        Me.HPB1UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.HPB1UnitLbl.TabIndex = 119
        Me.HPB1UnitLbl.Text = ""
        '
        'Int1TxBx
        '
        Me.Int1TxBx.Location = New System.Drawing.Point(95, 106)
        Me.Int1TxBx.Name = "Int1TxBx"
        Me.Int1TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Int1TxBx.TabIndex = 120
        '
        'Der1TxBx
        '
        Me.Der1TxBx.Location = New System.Drawing.Point(95, 130)
        Me.Der1TxBx.Name = "Der1TxBx"
        Me.Der1TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Der1TxBx.TabIndex = 121
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(8, 133)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(85, 18)
        Me.Label29.TabIndex = 122
        Me.Label29.Text = "Derivative"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(85, 18)
        Me.Label30.TabIndex = 123
        Me.Label30.Text = "PID Set"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(174, 109)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(40, 18)
        Me.Label31.TabIndex = 124
        Me.Label31.Text = ""
        '
        'PIDCmBx1T
        '
        Me.PIDCmBx1T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx1T.Location = New System.Drawing.Point(95, 34)
        Me.PIDCmBx1T.Name = "PIDCmBx1T"
        Me.PIDCmBx1T.Size = New System.Drawing.Size(70, 24)
        Me.PIDCmBx1T.TabIndex = 125
        '
        'HPB1TxBx
        '
        Me.HPB1TxBx.Location = New System.Drawing.Point(95, 58)
        Me.HPB1TxBx.Name = "HPB1TxBx"
        Me.HPB1TxBx.Size = New System.Drawing.Size(75, 22)
        Me.HPB1TxBx.TabIndex = 126
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(174, 133)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 18)
        Me.Label32.TabIndex = 127
        Me.Label32.Text = ""
        '
        'CasInnerGrpBx
        '
        Me.CasInnerGrpBx.Controls.Add(Me.CPB2UnitLbl)
        Me.CasInnerGrpBx.Controls.Add(Me.CPB2TxBx)
        Me.CasInnerGrpBx.Controls.Add(Me.Label13)
        Me.CasInnerGrpBx.Controls.Add(Me.Label14)
        Me.CasInnerGrpBx.Controls.Add(Me.Label15)
        Me.CasInnerGrpBx.Controls.Add(Me.HPB2UnitLbl)
        Me.CasInnerGrpBx.Controls.Add(Me.Int2TxBx)
        Me.CasInnerGrpBx.Controls.Add(Me.Der2TxBx)
        Me.CasInnerGrpBx.Controls.Add(Me.Label17)
        Me.CasInnerGrpBx.Controls.Add(Me.Label20)
        Me.CasInnerGrpBx.Controls.Add(Me.Label22)
        Me.CasInnerGrpBx.Controls.Add(Me.PIDCmBx2T)
        Me.CasInnerGrpBx.Controls.Add(Me.HPB2TxBx)
        Me.CasInnerGrpBx.Controls.Add(Me.Label23)
        Me.CasInnerGrpBx.Location = New System.Drawing.Point(286, 40)
        Me.CasInnerGrpBx.Name = "CasInnerGrpBx"
        Me.CasInnerGrpBx.Size = New System.Drawing.Size(270, 180)
        Me.CasInnerGrpBx.TabIndex = 128
        Me.CasInnerGrpBx.Text = "Cascade Inner Loop"
        '
        'CPB2UnitLbl
        '
        Me.CPB2UnitLbl.Location = New System.Drawing.Point(174, 61)
        Me.CPB2UnitLbl.Name = "CPB2UnitLbl"
        Me.CPB2UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.CPB2UnitLbl.TabIndex = 129
        Me.CPB2UnitLbl.Text = ""
        '
        'CPB2TxBx
        '
        Me.CPB2TxBx.Location = New System.Drawing.Point(95, 58)
        Me.CPB2TxBx.Name = "CPB2TxBx"
        Me.CPB2TxBx.Size = New System.Drawing.Size(75, 22)
        Me.CPB2TxBx.TabIndex = 130
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 18)
        Me.Label13.TabIndex = 131
        Me.Label13.Text = "PID Set"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(8, 37)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 18)
        Me.Label14.TabIndex = 132
        Me.Label14.Text = "Heat Prop Band"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 61)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 18)
        Me.Label15.TabIndex = 133
        Me.Label15.Text = "Cool Prop Band"
        '
        'HPB2UnitLbl
        '
        Me.HPB2UnitLbl.Location = New System.Drawing.Point(174, 37)
        Me.HPB2UnitLbl.Name = "HPB2UnitLbl"
        Me.HPB2UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.HPB2UnitLbl.TabIndex = 134
        Me.HPB2UnitLbl.Text = ""
        '
        'Int2TxBx
        '
        Me.Int2TxBx.Location = New System.Drawing.Point(95, 82)
        Me.Int2TxBx.Name = "Int2TxBx"
        Me.Int2TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Int2TxBx.TabIndex = 135
        '
        'Der2TxBx
        '
        Me.Der2TxBx.Location = New System.Drawing.Point(95, 106)
        Me.Der2TxBx.Name = "Der2TxBx"
        Me.Der2TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Der2TxBx.TabIndex = 136
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 85)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 18)
        Me.Label17.TabIndex = 137
        Me.Label17.Text = "Integral"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(8, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 18)
        Me.Label20.TabIndex = 138
        Me.Label20.Text = "Derivative"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(174, 85)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(40, 18)
        Me.Label22.TabIndex = 139
        Me.Label22.Text = ""
        '
        'PIDCmBx2T
        '
        Me.PIDCmBx2T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx2T.Location = New System.Drawing.Point(95, 10)
        Me.PIDCmBx2T.Name = "PIDCmBx2T"
        Me.PIDCmBx2T.Size = New System.Drawing.Size(70, 24)
        Me.PIDCmBx2T.TabIndex = 140
        '
        'HPB2TxBx
        '
        Me.HPB2TxBx.Location = New System.Drawing.Point(95, 34)
        Me.HPB2TxBx.Name = "HPB2TxBx"
        Me.HPB2TxBx.Size = New System.Drawing.Size(75, 22)
        Me.HPB2TxBx.TabIndex = 141
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(174, 109)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 18)
        Me.Label23.TabIndex = 142
        Me.Label23.Text = ""
        '
        'CasOuterGrpBx
        '
        Me.CasOuterGrpBx.Controls.Add(Me.CPB3UnitLbl)
        Me.CasOuterGrpBx.Controls.Add(Me.CPB3TxBx)
        Me.CasOuterGrpBx.Controls.Add(Me.Label25)
        Me.CasOuterGrpBx.Controls.Add(Me.Label26)
        Me.CasOuterGrpBx.Controls.Add(Me.Label28)
        Me.CasOuterGrpBx.Controls.Add(Me.HPB3UnitLbl)
        Me.CasOuterGrpBx.Controls.Add(Me.Int3TxBx)
        Me.CasOuterGrpBx.Controls.Add(Me.Der3TxBx)
        Me.CasOuterGrpBx.Controls.Add(Me.Label35)
        Me.CasOuterGrpBx.Controls.Add(Me.Label36)
        Me.CasOuterGrpBx.Controls.Add(Me.Label37)
        Me.CasOuterGrpBx.Controls.Add(Me.PIDCmBx3T)
        Me.CasOuterGrpBx.Controls.Add(Me.HPB3TxBx)
        Me.CasOuterGrpBx.Controls.Add(Me.Label38)
        Me.CasOuterGrpBx.Location = New System.Drawing.Point(564, 40)
        Me.CasOuterGrpBx.Name = "CasOuterGrpBx"
        Me.CasOuterGrpBx.Size = New System.Drawing.Size(270, 180)
        Me.CasOuterGrpBx.TabIndex = 143
        Me.CasOuterGrpBx.Text = "Cascade Outer Loop"
        '
        'CPB3UnitLbl
        '
        Me.CPB3UnitLbl.Location = New System.Drawing.Point(174, 61)
        Me.CPB3UnitLbl.Name = "CPB3UnitLbl"
        Me.CPB3UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.CPB3UnitLbl.TabIndex = 144
        Me.CPB3UnitLbl.Text = ""
        '
        'CPB3TxBx
        '
        Me.CPB3TxBx.Location = New System.Drawing.Point(95, 58)
        Me.CPB3TxBx.Name = "CPB3TxBx"
        Me.CPB3TxBx.Size = New System.Drawing.Size(75, 22)
        Me.CPB3TxBx.TabIndex = 145
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(8, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 18)
        Me.Label25.TabIndex = 146
        Me.Label25.Text = "PID Set"
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(8, 37)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(85, 18)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = "Heat Prop Band"
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 61)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(85, 18)
        Me.Label28.TabIndex = 148
        Me.Label28.Text = "Cool Prop Band"
        '
        'HPB3UnitLbl
        '
        Me.HPB3UnitLbl.Location = New System.Drawing.Point(174, 37)
        Me.HPB3UnitLbl.Name = "HPB3UnitLbl"
        Me.HPB3UnitLbl.Size = New System.Drawing.Size(40, 18)
        Me.HPB3UnitLbl.TabIndex = 149
        Me.HPB3UnitLbl.Text = ""
        '
        'Int3TxBx
        '
        Me.Int3TxBx.Location = New System.Drawing.Point(95, 82)
        Me.Int3TxBx.Name = "Int3TxBx"
        Me.Int3TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Int3TxBx.TabIndex = 150
        '
        'Der3TxBx
        '
        Me.Der3TxBx.Location = New System.Drawing.Point(95, 106)
        Me.Der3TxBx.Name = "Der3TxBx"
        Me.Der3TxBx.Size = New System.Drawing.Size(75, 22)
        Me.Der3TxBx.TabIndex = 151
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 85)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(85, 18)
        Me.Label35.TabIndex = 152
        Me.Label35.Text = "Integral"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 109)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(85, 18)
        Me.Label36.TabIndex = 153
        Me.Label36.Text = "Derivative"
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(174, 85)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(40, 18)
        Me.Label37.TabIndex = 154
        Me.Label37.Text = ""
        '
        'PIDCmBx3T
        '
        Me.PIDCmBx3T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx3T.Location = New System.Drawing.Point(95, 10)
        Me.PIDCmBx3T.Name = "PIDCmBx3T"
        Me.PIDCmBx3T.Size = New System.Drawing.Size(70, 24)
        Me.PIDCmBx3T.TabIndex = 155
        '
        'HPB3TxBx
        '
        Me.HPB3TxBx.Location = New System.Drawing.Point(95, 34)
        Me.HPB3TxBx.Name = "HPB3TxBx"
        Me.HPB3TxBx.Size = New System.Drawing.Size(75, 22)
        Me.HPB3TxBx.TabIndex = 156
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(174, 109)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(40, 18)
        Me.Label38.TabIndex = 157
        Me.Label38.Text = ""
        '
        'PIDActiveLbl
        '
        Me.PIDActiveLbl.Location = New System.Drawing.Point(210, 37)
        Me.PIDActiveLbl.Name = "PIDActiveLbl"
        Me.PIDActiveLbl.Size = New System.Drawing.Size(20, 18)
        Me.PIDActiveLbl.TabIndex = 158
        Me.PIDActiveLbl.Text = ""
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(184, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(40, 18)
        Me.Label42.TabIndex = 159
        Me.Label42.Text = ""
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(184, 65)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(40, 18)
        Me.Label41.TabIndex = 160
        Me.Label41.Text = ""
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(184, 89)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 18)
        Me.Label40.TabIndex = 161
        Me.Label40.Text = ""
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(184, 113)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(40, 18)
        Me.Label39.TabIndex = 162
        Me.Label39.Text = ""
        '
        'CrossOvrTypeCmBx
        '
        Me.CrossOvrTypeCmBx.Items.AddRange(New Object() {"Set Point", "Process Value"})
        Me.CrossOvrTypeCmBx.Location = New System.Drawing.Point(105, 12)
        Me.CrossOvrTypeCmBx.Name = "CrossOvrTypeCmBx"
        Me.CrossOvrTypeCmBx.Size = New System.Drawing.Size(120, 24)
        Me.CrossOvrTypeCmBx.TabIndex = 163
        '
        'PidSets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 480)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.F4TCrossGrpBx)
        Me.Controls.Add(Me.F4TPIDSetGrpBx)
        Me.Controls.Add(Me.CasOuterGrpBx)
        Me.Controls.Add(Me.CasInnerGrpBx)
        Me.Controls.Add(Me.CascadeGrpBx)
        Me.Controls.Add(Me.PIDSet2GrpBx)
        Me.Controls.Add(Me.PIDSet1GrpBx)
        Me.Name = "PidSets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PID Sets"
        Me.F4TCrossGrpBx.ResumeLayout(False)
        Me.F4TPIDSetGrpBx.ResumeLayout(False)
        Me.PIDSet1GrpBx.ResumeLayout(False)
        Me.PIDSet2GrpBx.ResumeLayout(False)
        Me.CascadeGrpBx.ResumeLayout(False)
        Me.CasInnerGrpBx.ResumeLayout(False)
        Me.CasOuterGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
