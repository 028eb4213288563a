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
        Me.Int3BTxBx.Location = New System.Drawing.Point(8, 24)
        Me.Int3BTxBx.Name = "Int3BTxBx"
        Me.Int3BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int3BTxBx.TabIndex = 0
        '
        'CasIntBLbl
        '
        Me.CasIntBLbl.Location = New System.Drawing.Point(114, 24)
        Me.CasIntBLbl.Name = "CasIntBLbl"
        Me.CasIntBLbl.Size = New System.Drawing.Size(100, 20)
        Me.CasIntBLbl.TabIndex = 1
        Me.CasIntBLbl.Text = "Cas Int B"
        '
        'PB3BTxBx
        '
        Me.PB3BTxBx.Location = New System.Drawing.Point(220, 24)
        Me.PB3BTxBx.Name = "PB3BTxBx"
        Me.PB3BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PB3BTxBx.TabIndex = 2
        '
        'CasPBBLbl
        '
        Me.CasPBBLbl.Location = New System.Drawing.Point(326, 24)
        Me.CasPBBLbl.Name = "CasPBBLbl"
        Me.CasPBBLbl.Size = New System.Drawing.Size(100, 20)
        Me.CasPBBLbl.TabIndex = 3
        Me.CasPBBLbl.Text = "Cas PBB"
        '
        'His3ATxBx
        '
        Me.His3ATxBx.Location = New System.Drawing.Point(8, 52)
        Me.His3ATxBx.Name = "His3ATxBx"
        Me.His3ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.His3ATxBx.TabIndex = 4
        '
        'CasHisALbl
        '
        Me.CasHisALbl.Location = New System.Drawing.Point(114, 52)
        Me.CasHisALbl.Name = "CasHisALbl"
        Me.CasHisALbl.Size = New System.Drawing.Size(100, 20)
        Me.CasHisALbl.TabIndex = 5
        Me.CasHisALbl.Text = "Cas His A"
        '
        'DB3ATxBx
        '
        Me.DB3ATxBx.Location = New System.Drawing.Point(220, 52)
        Me.DB3ATxBx.Name = "DB3ATxBx"
        Me.DB3ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB3ATxBx.TabIndex = 6
        '
        'CasDBALbl
        '
        Me.CasDBALbl.Location = New System.Drawing.Point(326, 52)
        Me.CasDBALbl.Name = "CasDBALbl"
        Me.CasDBALbl.Size = New System.Drawing.Size(100, 20)
        Me.CasDBALbl.TabIndex = 7
        Me.CasDBALbl.Text = "Cas DBA"
        '
        'Der3ATxBx
        '
        Me.Der3ATxBx.Location = New System.Drawing.Point(8, 80)
        Me.Der3ATxBx.Name = "Der3ATxBx"
        Me.Der3ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der3ATxBx.TabIndex = 8
        '
        'CasDerALbl
        '
        Me.CasDerALbl.Location = New System.Drawing.Point(114, 80)
        Me.CasDerALbl.Name = "CasDerALbl"
        Me.CasDerALbl.Size = New System.Drawing.Size(100, 20)
        Me.CasDerALbl.TabIndex = 9
        Me.CasDerALbl.Text = "Cas Der A"
        '
        'Int3ATxBx
        '
        Me.Int3ATxBx.Location = New System.Drawing.Point(220, 80)
        Me.Int3ATxBx.Name = "Int3ATxBx"
        Me.Int3ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int3ATxBx.TabIndex = 10
        '
        'CasIntALbl
        '
        Me.CasIntALbl.Location = New System.Drawing.Point(326, 80)
        Me.CasIntALbl.Name = "CasIntALbl"
        Me.CasIntALbl.Size = New System.Drawing.Size(100, 20)
        Me.CasIntALbl.TabIndex = 11
        Me.CasIntALbl.Text = "Cas Int A"
        '
        'CascadeLbl
        '
        Me.CascadeLbl.Location = New System.Drawing.Point(8, 108)
        Me.CascadeLbl.Name = "CascadeLbl"
        Me.CascadeLbl.Size = New System.Drawing.Size(100, 20)
        Me.CascadeLbl.TabIndex = 12
        Me.CascadeLbl.Text = "Cascade"
        '
        'PidSetCmBx3
        '
        Me.PidSetCmBx3.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx3.Location = New System.Drawing.Point(114, 108)
        Me.PidSetCmBx3.Name = "PidSetCmBx3"
        Me.PidSetCmBx3.Size = New System.Drawing.Size(110, 24)
        Me.PidSetCmBx3.TabIndex = 13
        '
        'PB3ATxBx
        '
        Me.PB3ATxBx.Location = New System.Drawing.Point(230, 108)
        Me.PB3ATxBx.Name = "PB3ATxBx"
        Me.PB3ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.PB3ATxBx.TabIndex = 14
        '
        'CasPBALbl
        '
        Me.CasPBALbl.Location = New System.Drawing.Point(336, 108)
        Me.CasPBALbl.Name = "CasPBALbl"
        Me.CasPBALbl.Size = New System.Drawing.Size(100, 20)
        Me.CasPBALbl.TabIndex = 15
        Me.CasPBALbl.Text = "Cas PBA"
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
        Me.His1AUnitLbl.Location = New System.Drawing.Point(8, 24)
        Me.His1AUnitLbl.Name = "His1AUnitLbl"
        Me.His1AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His1AUnitLbl.TabIndex = 17
        Me.His1AUnitLbl.Text = "His 1 AUnit"
        '
        'DB1AUnitLbl
        '
        Me.DB1AUnitLbl.Location = New System.Drawing.Point(114, 24)
        Me.DB1AUnitLbl.Name = "DB1AUnitLbl"
        Me.DB1AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB1AUnitLbl.TabIndex = 18
        Me.DB1AUnitLbl.Text = "DB1 AUnit"
        '
        'Der1AUnitLbl
        '
        Me.Der1AUnitLbl.Location = New System.Drawing.Point(220, 24)
        Me.Der1AUnitLbl.Name = "Der1AUnitLbl"
        Me.Der1AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der1AUnitLbl.TabIndex = 19
        Me.Der1AUnitLbl.Text = "Der 1 AUnit"
        '
        'Int1AUnitLbl
        '
        Me.Int1AUnitLbl.Location = New System.Drawing.Point(326, 24)
        Me.Int1AUnitLbl.Name = "Int1AUnitLbl"
        Me.Int1AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int1AUnitLbl.TabIndex = 20
        Me.Int1AUnitLbl.Text = "Int 1 AUnit"
        '
        'PB1AUnitLbl
        '
        Me.PB1AUnitLbl.Location = New System.Drawing.Point(8, 50)
        Me.PB1AUnitLbl.Name = "PB1AUnitLbl"
        Me.PB1AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB1AUnitLbl.TabIndex = 21
        Me.PB1AUnitLbl.Text = "PB1 AUnit"
        '
        'His1BUnitLbl
        '
        Me.His1BUnitLbl.Location = New System.Drawing.Point(114, 50)
        Me.His1BUnitLbl.Name = "His1BUnitLbl"
        Me.His1BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His1BUnitLbl.TabIndex = 22
        Me.His1BUnitLbl.Text = "His 1 BUnit"
        '
        'DB1BUnitLbl
        '
        Me.DB1BUnitLbl.Location = New System.Drawing.Point(220, 50)
        Me.DB1BUnitLbl.Name = "DB1BUnitLbl"
        Me.DB1BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB1BUnitLbl.TabIndex = 23
        Me.DB1BUnitLbl.Text = "DB1 BUnit"
        '
        'Der1BUnitLbl
        '
        Me.Der1BUnitLbl.Location = New System.Drawing.Point(326, 50)
        Me.Der1BUnitLbl.Name = "Der1BUnitLbl"
        Me.Der1BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der1BUnitLbl.TabIndex = 24
        Me.Der1BUnitLbl.Text = "Der 1 BUnit"
        '
        'Int1BUnitLbl
        '
        Me.Int1BUnitLbl.Location = New System.Drawing.Point(8, 76)
        Me.Int1BUnitLbl.Name = "Int1BUnitLbl"
        Me.Int1BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int1BUnitLbl.TabIndex = 25
        Me.Int1BUnitLbl.Text = "Int 1 BUnit"
        '
        'PB1BUnitLbl
        '
        Me.PB1BUnitLbl.Location = New System.Drawing.Point(114, 76)
        Me.PB1BUnitLbl.Name = "PB1BUnitLbl"
        Me.PB1BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB1BUnitLbl.TabIndex = 26
        Me.PB1BUnitLbl.Text = "PB1 BUnit"
        '
        'His2BUnitLbl
        '
        Me.His2BUnitLbl.Location = New System.Drawing.Point(8, 24)
        Me.His2BUnitLbl.Name = "His2BUnitLbl"
        Me.His2BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His2BUnitLbl.TabIndex = 27
        Me.His2BUnitLbl.Text = "His 2 BUnit"
        '
        'DB2BUnitLbl
        '
        Me.DB2BUnitLbl.Location = New System.Drawing.Point(114, 24)
        Me.DB2BUnitLbl.Name = "DB2BUnitLbl"
        Me.DB2BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB2BUnitLbl.TabIndex = 28
        Me.DB2BUnitLbl.Text = "DB2 BUnit"
        '
        'Der2BUnitLbl
        '
        Me.Der2BUnitLbl.Location = New System.Drawing.Point(220, 24)
        Me.Der2BUnitLbl.Name = "Der2BUnitLbl"
        Me.Der2BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der2BUnitLbl.TabIndex = 29
        Me.Der2BUnitLbl.Text = "Der 2 BUnit"
        '
        'Int2BUnitLbl
        '
        Me.Int2BUnitLbl.Location = New System.Drawing.Point(326, 24)
        Me.Int2BUnitLbl.Name = "Int2BUnitLbl"
        Me.Int2BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int2BUnitLbl.TabIndex = 30
        Me.Int2BUnitLbl.Text = "Int 2 BUnit"
        '
        'PB2BUnitLbl
        '
        Me.PB2BUnitLbl.Location = New System.Drawing.Point(8, 50)
        Me.PB2BUnitLbl.Name = "PB2BUnitLbl"
        Me.PB2BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB2BUnitLbl.TabIndex = 31
        Me.PB2BUnitLbl.Text = "PB2 BUnit"
        '
        'His2AUnitLbl
        '
        Me.His2AUnitLbl.Location = New System.Drawing.Point(114, 50)
        Me.His2AUnitLbl.Name = "His2AUnitLbl"
        Me.His2AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His2AUnitLbl.TabIndex = 32
        Me.His2AUnitLbl.Text = "His 2 AUnit"
        '
        'DB2AUnitLbl
        '
        Me.DB2AUnitLbl.Location = New System.Drawing.Point(220, 50)
        Me.DB2AUnitLbl.Name = "DB2AUnitLbl"
        Me.DB2AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB2AUnitLbl.TabIndex = 33
        Me.DB2AUnitLbl.Text = "DB2 AUnit"
        '
        'Der2AUnitLbl
        '
        Me.Der2AUnitLbl.Location = New System.Drawing.Point(326, 50)
        Me.Der2AUnitLbl.Name = "Der2AUnitLbl"
        Me.Der2AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der2AUnitLbl.TabIndex = 34
        Me.Der2AUnitLbl.Text = "Der 2 AUnit"
        '
        'Int2AUnitLbl
        '
        Me.Int2AUnitLbl.Location = New System.Drawing.Point(8, 76)
        Me.Int2AUnitLbl.Name = "Int2AUnitLbl"
        Me.Int2AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int2AUnitLbl.TabIndex = 35
        Me.Int2AUnitLbl.Text = "Int 2 AUnit"
        '
        'PB2AUnitLbl
        '
        Me.PB2AUnitLbl.Location = New System.Drawing.Point(114, 76)
        Me.PB2AUnitLbl.Name = "PB2AUnitLbl"
        Me.PB2AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB2AUnitLbl.TabIndex = 36
        Me.PB2AUnitLbl.Text = "PB2 AUnit"
        '
        'His3BUnitLbl
        '
        Me.His3BUnitLbl.Location = New System.Drawing.Point(8, 138)
        Me.His3BUnitLbl.Name = "His3BUnitLbl"
        Me.His3BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His3BUnitLbl.TabIndex = 37
        Me.His3BUnitLbl.Text = "His 3 BUnit"
        '
        'DB3BUnitLbl
        '
        Me.DB3BUnitLbl.Location = New System.Drawing.Point(114, 138)
        Me.DB3BUnitLbl.Name = "DB3BUnitLbl"
        Me.DB3BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB3BUnitLbl.TabIndex = 38
        Me.DB3BUnitLbl.Text = "DB3 BUnit"
        '
        'Der3BUnitLbl
        '
        Me.Der3BUnitLbl.Location = New System.Drawing.Point(220, 138)
        Me.Der3BUnitLbl.Name = "Der3BUnitLbl"
        Me.Der3BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der3BUnitLbl.TabIndex = 39
        Me.Der3BUnitLbl.Text = "Der 3 BUnit"
        '
        'Int3BUnitLbl
        '
        Me.Int3BUnitLbl.Location = New System.Drawing.Point(326, 138)
        Me.Int3BUnitLbl.Name = "Int3BUnitLbl"
        Me.Int3BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int3BUnitLbl.TabIndex = 40
        Me.Int3BUnitLbl.Text = "Int 3 BUnit"
        '
        'PB3BUnitLbl
        '
        Me.PB3BUnitLbl.Location = New System.Drawing.Point(8, 164)
        Me.PB3BUnitLbl.Name = "PB3BUnitLbl"
        Me.PB3BUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB3BUnitLbl.TabIndex = 41
        Me.PB3BUnitLbl.Text = "PB3 BUnit"
        '
        'His3AUnitLbl
        '
        Me.His3AUnitLbl.Location = New System.Drawing.Point(114, 164)
        Me.His3AUnitLbl.Name = "His3AUnitLbl"
        Me.His3AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.His3AUnitLbl.TabIndex = 42
        Me.His3AUnitLbl.Text = "His 3 AUnit"
        '
        'DB3AUnitLbl
        '
        Me.DB3AUnitLbl.Location = New System.Drawing.Point(220, 164)
        Me.DB3AUnitLbl.Name = "DB3AUnitLbl"
        Me.DB3AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB3AUnitLbl.TabIndex = 43
        Me.DB3AUnitLbl.Text = "DB3 AUnit"
        '
        'Der3AUnitLbl
        '
        Me.Der3AUnitLbl.Location = New System.Drawing.Point(326, 164)
        Me.Der3AUnitLbl.Name = "Der3AUnitLbl"
        Me.Der3AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der3AUnitLbl.TabIndex = 44
        Me.Der3AUnitLbl.Text = "Der 3 AUnit"
        '
        'Int3AUnitLbl
        '
        Me.Int3AUnitLbl.Location = New System.Drawing.Point(8, 190)
        Me.Int3AUnitLbl.Name = "Int3AUnitLbl"
        Me.Int3AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int3AUnitLbl.TabIndex = 45
        Me.Int3AUnitLbl.Text = "Int 3 AUnit"
        '
        'PB3AUnitLbl
        '
        Me.PB3AUnitLbl.Location = New System.Drawing.Point(114, 190)
        Me.PB3AUnitLbl.Name = "PB3AUnitLbl"
        Me.PB3AUnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB3AUnitLbl.TabIndex = 46
        Me.PB3AUnitLbl.Text = "PB3 AUnit"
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
        Me.F4TCrossGrpBx.Location = New System.Drawing.Point(8, 44)
        Me.F4TCrossGrpBx.Name = "F4TCrossGrpBx"
        Me.F4TCrossGrpBx.Size = New System.Drawing.Size(440, 230)
        Me.F4TCrossGrpBx.TabIndex = 47
        Me.F4TCrossGrpBx.Text = "F4 TCross"
        '
        'PidSetActiveLbl
        '
        Me.PidSetActiveLbl.Location = New System.Drawing.Point(8, 24)
        Me.PidSetActiveLbl.Name = "PidSetActiveLbl"
        Me.PidSetActiveLbl.Size = New System.Drawing.Size(100, 20)
        Me.PidSetActiveLbl.TabIndex = 48
        Me.PidSetActiveLbl.Text = "Pid Set Active"
        '
        'Crossover4TxBx
        '
        Me.Crossover4TxBx.Location = New System.Drawing.Point(8, 188)
        Me.Crossover4TxBx.Name = "Crossover4TxBx"
        Me.Crossover4TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Crossover4TxBx.TabIndex = 49
        '
        'Crossover3TxBx
        '
        Me.Crossover3TxBx.Location = New System.Drawing.Point(8, 162)
        Me.Crossover3TxBx.Name = "Crossover3TxBx"
        Me.Crossover3TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Crossover3TxBx.TabIndex = 50
        '
        'Crossover2TxBx
        '
        Me.Crossover2TxBx.Location = New System.Drawing.Point(8, 136)
        Me.Crossover2TxBx.Name = "Crossover2TxBx"
        Me.Crossover2TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Crossover2TxBx.TabIndex = 51
        '
        'Crossover1TxBx
        '
        Me.Crossover1TxBx.Location = New System.Drawing.Point(8, 110)
        Me.Crossover1TxBx.Name = "Crossover1TxBx"
        Me.Crossover1TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Crossover1TxBx.TabIndex = 52
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(114, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(220, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(326, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = ""
        '
        'ZoneCmBx
        '
        Me.ZoneCmBx.Location = New System.Drawing.Point(114, 24)
        Me.ZoneCmBx.Name = "ZoneCmBx"
        Me.ZoneCmBx.Size = New System.Drawing.Size(110, 24)
        Me.ZoneCmBx.TabIndex = 58
        '
        'ZoneLbl
        '
        Me.ZoneLbl.Location = New System.Drawing.Point(230, 24)
        Me.ZoneLbl.Name = "ZoneLbl"
        Me.ZoneLbl.Size = New System.Drawing.Size(100, 20)
        Me.ZoneLbl.TabIndex = 59
        Me.ZoneLbl.Text = "Zone"
        '
        'F4TPIDSetGrpBx
        '
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PidSetActiveLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.ZoneCmBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.ZoneLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CPB1UnitLbl)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PIDSet1GrpBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PIDSet2GrpBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CascadeGrpBx)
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
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CasInnerGrpBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.CasOuterGrpBx)
        Me.F4TPIDSetGrpBx.Controls.Add(Me.PIDActiveLbl)
        Me.F4TPIDSetGrpBx.Location = New System.Drawing.Point(456, 44)
        Me.F4TPIDSetGrpBx.Name = "F4TPIDSetGrpBx"
        Me.F4TPIDSetGrpBx.Size = New System.Drawing.Size(474, 1280)
        Me.F4TPIDSetGrpBx.TabIndex = 60
        Me.F4TPIDSetGrpBx.Text = "F4 TPIDSet"
        '
        'CPB1UnitLbl
        '
        Me.CPB1UnitLbl.Location = New System.Drawing.Point(336, 24)
        Me.CPB1UnitLbl.Name = "CPB1UnitLbl"
        Me.CPB1UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.CPB1UnitLbl.TabIndex = 61
        Me.CPB1UnitLbl.Text = "CPB1 Unit"
        '
        'PB1ALbl
        '
        Me.PB1ALbl.Location = New System.Drawing.Point(220, 76)
        Me.PB1ALbl.Name = "PB1ALbl"
        Me.PB1ALbl.Size = New System.Drawing.Size(100, 20)
        Me.PB1ALbl.TabIndex = 62
        Me.PB1ALbl.Text = "PB1 A"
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
        Me.PIDSet1GrpBx.Location = New System.Drawing.Point(8, 170)
        Me.PIDSet1GrpBx.Name = "PIDSet1GrpBx"
        Me.PIDSet1GrpBx.Size = New System.Drawing.Size(450, 256)
        Me.PIDSet1GrpBx.TabIndex = 63
        Me.PIDSet1GrpBx.Text = "PIDSet 1"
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
        Me.PIDSet2GrpBx.Location = New System.Drawing.Point(8, 434)
        Me.PIDSet2GrpBx.Name = "PIDSet2GrpBx"
        Me.PIDSet2GrpBx.Size = New System.Drawing.Size(450, 256)
        Me.PIDSet2GrpBx.TabIndex = 64
        Me.PIDSet2GrpBx.Text = "PIDSet 2"
        '
        'His2BTxBx
        '
        Me.His2BTxBx.Location = New System.Drawing.Point(220, 76)
        Me.His2BTxBx.Name = "His2BTxBx"
        Me.His2BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.His2BTxBx.TabIndex = 65
        '
        'His2BLbl
        '
        Me.His2BLbl.Location = New System.Drawing.Point(326, 76)
        Me.His2BLbl.Name = "His2BLbl"
        Me.His2BLbl.Size = New System.Drawing.Size(100, 20)
        Me.His2BLbl.TabIndex = 66
        Me.His2BLbl.Text = "His 2 B"
        '
        'DB2BTxBx
        '
        Me.DB2BTxBx.Location = New System.Drawing.Point(8, 104)
        Me.DB2BTxBx.Name = "DB2BTxBx"
        Me.DB2BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB2BTxBx.TabIndex = 67
        '
        'DB2BLbl
        '
        Me.DB2BLbl.Location = New System.Drawing.Point(114, 104)
        Me.DB2BLbl.Name = "DB2BLbl"
        Me.DB2BLbl.Size = New System.Drawing.Size(100, 20)
        Me.DB2BLbl.TabIndex = 68
        Me.DB2BLbl.Text = "DB2 B"
        '
        'Der2BTxBx
        '
        Me.Der2BTxBx.Location = New System.Drawing.Point(220, 104)
        Me.Der2BTxBx.Name = "Der2BTxBx"
        Me.Der2BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der2BTxBx.TabIndex = 69
        '
        'Der2BLbl
        '
        Me.Der2BLbl.Location = New System.Drawing.Point(326, 104)
        Me.Der2BLbl.Name = "Der2BLbl"
        Me.Der2BLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der2BLbl.TabIndex = 70
        Me.Der2BLbl.Text = "Der 2 B"
        '
        'Int2BTxBx
        '
        Me.Int2BTxBx.Location = New System.Drawing.Point(8, 132)
        Me.Int2BTxBx.Name = "Int2BTxBx"
        Me.Int2BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int2BTxBx.TabIndex = 71
        '
        'Int2BLbl
        '
        Me.Int2BLbl.Location = New System.Drawing.Point(114, 132)
        Me.Int2BLbl.Name = "Int2BLbl"
        Me.Int2BLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int2BLbl.TabIndex = 72
        Me.Int2BLbl.Text = "Int 2 B"
        '
        'PB2BTxBx
        '
        Me.PB2BTxBx.Location = New System.Drawing.Point(220, 132)
        Me.PB2BTxBx.Name = "PB2BTxBx"
        Me.PB2BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PB2BTxBx.TabIndex = 73
        '
        'PB2BLbl
        '
        Me.PB2BLbl.Location = New System.Drawing.Point(326, 132)
        Me.PB2BLbl.Name = "PB2BLbl"
        Me.PB2BLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB2BLbl.TabIndex = 74
        Me.PB2BLbl.Text = "PB2 B"
        '
        'His2ATxBx
        '
        Me.His2ATxBx.Location = New System.Drawing.Point(8, 160)
        Me.His2ATxBx.Name = "His2ATxBx"
        Me.His2ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.His2ATxBx.TabIndex = 75
        '
        'His2ALbl
        '
        Me.His2ALbl.Location = New System.Drawing.Point(114, 160)
        Me.His2ALbl.Name = "His2ALbl"
        Me.His2ALbl.Size = New System.Drawing.Size(100, 20)
        Me.His2ALbl.TabIndex = 76
        Me.His2ALbl.Text = "His 2 A"
        '
        'DB2ATxBx
        '
        Me.DB2ATxBx.Location = New System.Drawing.Point(220, 160)
        Me.DB2ATxBx.Name = "DB2ATxBx"
        Me.DB2ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB2ATxBx.TabIndex = 77
        '
        'DB2ALbl
        '
        Me.DB2ALbl.Location = New System.Drawing.Point(326, 160)
        Me.DB2ALbl.Name = "DB2ALbl"
        Me.DB2ALbl.Size = New System.Drawing.Size(100, 20)
        Me.DB2ALbl.TabIndex = 78
        Me.DB2ALbl.Text = "DB2 A"
        '
        'Der2ATxBx
        '
        Me.Der2ATxBx.Location = New System.Drawing.Point(8, 188)
        Me.Der2ATxBx.Name = "Der2ATxBx"
        Me.Der2ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der2ATxBx.TabIndex = 79
        '
        'Der2ALbl
        '
        Me.Der2ALbl.Location = New System.Drawing.Point(114, 188)
        Me.Der2ALbl.Name = "Der2ALbl"
        Me.Der2ALbl.Size = New System.Drawing.Size(100, 20)
        Me.Der2ALbl.TabIndex = 80
        Me.Der2ALbl.Text = "Der 2 A"
        '
        'Int2ATxBx
        '
        Me.Int2ATxBx.Location = New System.Drawing.Point(220, 188)
        Me.Int2ATxBx.Name = "Int2ATxBx"
        Me.Int2ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int2ATxBx.TabIndex = 81
        '
        'Int2ALbl
        '
        Me.Int2ALbl.Location = New System.Drawing.Point(326, 188)
        Me.Int2ALbl.Name = "Int2ALbl"
        Me.Int2ALbl.Size = New System.Drawing.Size(100, 20)
        Me.Int2ALbl.TabIndex = 82
        Me.Int2ALbl.Text = "Int 2 A"
        '
        'PidSetLbl2
        '
        Me.PidSetLbl2.Location = New System.Drawing.Point(8, 216)
        Me.PidSetLbl2.Name = "PidSetLbl2"
        Me.PidSetLbl2.Size = New System.Drawing.Size(100, 20)
        Me.PidSetLbl2.TabIndex = 83
        Me.PidSetLbl2.Text = "Pid Set 2"
        '
        'PidSetCmBx2
        '
        Me.PidSetCmBx2.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx2.Location = New System.Drawing.Point(114, 216)
        Me.PidSetCmBx2.Name = "PidSetCmBx2"
        Me.PidSetCmBx2.Size = New System.Drawing.Size(110, 24)
        Me.PidSetCmBx2.TabIndex = 84
        '
        'PB2ATxBx
        '
        Me.PB2ATxBx.Location = New System.Drawing.Point(230, 216)
        Me.PB2ATxBx.Name = "PB2ATxBx"
        Me.PB2ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.PB2ATxBx.TabIndex = 85
        '
        'PB2ALbl
        '
        Me.PB2ALbl.Location = New System.Drawing.Point(336, 216)
        Me.PB2ALbl.Name = "PB2ALbl"
        Me.PB2ALbl.Size = New System.Drawing.Size(100, 20)
        Me.PB2ALbl.TabIndex = 86
        Me.PB2ALbl.Text = "PB2 A"
        '
        'His1BTxBx
        '
        Me.His1BTxBx.Location = New System.Drawing.Point(326, 76)
        Me.His1BTxBx.Name = "His1BTxBx"
        Me.His1BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.His1BTxBx.TabIndex = 87
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = ""
        '
        'DB1BTxBx
        '
        Me.DB1BTxBx.Location = New System.Drawing.Point(114, 104)
        Me.DB1BTxBx.Name = "DB1BTxBx"
        Me.DB1BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB1BTxBx.TabIndex = 89
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(220, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 90
        Me.Label7.Text = ""
        '
        'Der1BTxBx
        '
        Me.Der1BTxBx.Location = New System.Drawing.Point(326, 104)
        Me.Der1BTxBx.Name = "Der1BTxBx"
        Me.Der1BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der1BTxBx.TabIndex = 91
        '
        'Der1BLbl
        '
        Me.Der1BLbl.Location = New System.Drawing.Point(8, 132)
        Me.Der1BLbl.Name = "Der1BLbl"
        Me.Der1BLbl.Size = New System.Drawing.Size(100, 20)
        Me.Der1BLbl.TabIndex = 92
        Me.Der1BLbl.Text = "Der 1 B"
        '
        'Int1BTxBx
        '
        Me.Int1BTxBx.Location = New System.Drawing.Point(114, 132)
        Me.Int1BTxBx.Name = "Int1BTxBx"
        Me.Int1BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int1BTxBx.TabIndex = 93
        '
        'Int1BLbl
        '
        Me.Int1BLbl.Location = New System.Drawing.Point(220, 132)
        Me.Int1BLbl.Name = "Int1BLbl"
        Me.Int1BLbl.Size = New System.Drawing.Size(100, 20)
        Me.Int1BLbl.TabIndex = 94
        Me.Int1BLbl.Text = "Int 1 B"
        '
        'PB1BTxBx
        '
        Me.PB1BTxBx.Location = New System.Drawing.Point(326, 132)
        Me.PB1BTxBx.Name = "PB1BTxBx"
        Me.PB1BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.PB1BTxBx.TabIndex = 95
        '
        'PB1BLbl
        '
        Me.PB1BLbl.Location = New System.Drawing.Point(8, 160)
        Me.PB1BLbl.Name = "PB1BLbl"
        Me.PB1BLbl.Size = New System.Drawing.Size(100, 20)
        Me.PB1BLbl.TabIndex = 96
        Me.PB1BLbl.Text = "PB1 B"
        '
        'His1ATxBx
        '
        Me.His1ATxBx.Location = New System.Drawing.Point(114, 160)
        Me.His1ATxBx.Name = "His1ATxBx"
        Me.His1ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.His1ATxBx.TabIndex = 97
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(220, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = ""
        '
        'DB1ATxBx
        '
        Me.DB1ATxBx.Location = New System.Drawing.Point(326, 160)
        Me.DB1ATxBx.Name = "DB1ATxBx"
        Me.DB1ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB1ATxBx.TabIndex = 99
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = ""
        '
        'Der1ATxBx
        '
        Me.Der1ATxBx.Location = New System.Drawing.Point(114, 188)
        Me.Der1ATxBx.Name = "Der1ATxBx"
        Me.Der1ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der1ATxBx.TabIndex = 101
        '
        'Der1ALbl
        '
        Me.Der1ALbl.Location = New System.Drawing.Point(220, 188)
        Me.Der1ALbl.Name = "Der1ALbl"
        Me.Der1ALbl.Size = New System.Drawing.Size(100, 20)
        Me.Der1ALbl.TabIndex = 102
        Me.Der1ALbl.Text = "Der 1 A"
        '
        'Int1ATxBx
        '
        Me.Int1ATxBx.Location = New System.Drawing.Point(326, 188)
        Me.Int1ATxBx.Name = "Int1ATxBx"
        Me.Int1ATxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int1ATxBx.TabIndex = 103
        '
        'Int1ALbl
        '
        Me.Int1ALbl.Location = New System.Drawing.Point(8, 216)
        Me.Int1ALbl.Name = "Int1ALbl"
        Me.Int1ALbl.Size = New System.Drawing.Size(100, 20)
        Me.Int1ALbl.TabIndex = 104
        Me.Int1ALbl.Text = "Int 1 A"
        '
        'PidSetLbl1
        '
        Me.PidSetLbl1.Location = New System.Drawing.Point(114, 216)
        Me.PidSetLbl1.Name = "PidSetLbl1"
        Me.PidSetLbl1.Size = New System.Drawing.Size(100, 20)
        Me.PidSetLbl1.TabIndex = 105
        Me.PidSetLbl1.Text = "Pid Set 1"
        '
        'PidSetCmBx1
        '
        Me.PidSetCmBx1.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx1.Location = New System.Drawing.Point(220, 216)
        Me.PidSetCmBx1.Name = "PidSetCmBx1"
        Me.PidSetCmBx1.Size = New System.Drawing.Size(110, 24)
        Me.PidSetCmBx1.TabIndex = 106
        '
        'PB1ATxBx
        '
        Me.PB1ATxBx.Location = New System.Drawing.Point(336, 216)
        Me.PB1ATxBx.Name = "PB1ATxBx"
        Me.PB1ATxBx.Size = New System.Drawing.Size(100, 22)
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
        Me.CascadeGrpBx.Location = New System.Drawing.Point(8, 698)
        Me.CascadeGrpBx.Name = "CascadeGrpBx"
        Me.CascadeGrpBx.Size = New System.Drawing.Size(450, 256)
        Me.CascadeGrpBx.TabIndex = 108
        Me.CascadeGrpBx.Text = "Cascade"
        '
        'His3BTxBx
        '
        Me.His3BTxBx.Location = New System.Drawing.Point(220, 190)
        Me.His3BTxBx.Name = "His3BTxBx"
        Me.His3BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.His3BTxBx.TabIndex = 109
        '
        'CasHisBLbl
        '
        Me.CasHisBLbl.Location = New System.Drawing.Point(326, 190)
        Me.CasHisBLbl.Name = "CasHisBLbl"
        Me.CasHisBLbl.Size = New System.Drawing.Size(100, 20)
        Me.CasHisBLbl.TabIndex = 110
        Me.CasHisBLbl.Text = "Cas His B"
        '
        'DB3BTxBx
        '
        Me.DB3BTxBx.Location = New System.Drawing.Point(8, 218)
        Me.DB3BTxBx.Name = "DB3BTxBx"
        Me.DB3BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.DB3BTxBx.TabIndex = 111
        '
        'CasDBBLbl
        '
        Me.CasDBBLbl.Location = New System.Drawing.Point(114, 218)
        Me.CasDBBLbl.Name = "CasDBBLbl"
        Me.CasDBBLbl.Size = New System.Drawing.Size(100, 20)
        Me.CasDBBLbl.TabIndex = 112
        Me.CasDBBLbl.Text = "Cas DBB"
        '
        'Der3BTxBx
        '
        Me.Der3BTxBx.Location = New System.Drawing.Point(220, 218)
        Me.Der3BTxBx.Name = "Der3BTxBx"
        Me.Der3BTxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der3BTxBx.TabIndex = 113
        '
        'CasDerBLbl
        '
        Me.CasDerBLbl.Location = New System.Drawing.Point(326, 218)
        Me.CasDerBLbl.Name = "CasDerBLbl"
        Me.CasDerBLbl.Size = New System.Drawing.Size(100, 20)
        Me.CasDerBLbl.TabIndex = 114
        Me.CasDerBLbl.Text = "Cas Der B"
        '
        'CPB1TxBx
        '
        Me.CPB1TxBx.Location = New System.Drawing.Point(8, 54)
        Me.CPB1TxBx.Name = "CPB1TxBx"
        Me.CPB1TxBx.Size = New System.Drawing.Size(100, 22)
        Me.CPB1TxBx.TabIndex = 115
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(114, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(100, 20)
        Me.Label27.TabIndex = 116
        Me.Label27.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(220, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 20)
        Me.Label18.TabIndex = 117
        Me.Label18.Text = ""
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(326, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 20)
        Me.Label19.TabIndex = 118
        Me.Label19.Text = ""
        '
        'HPB1UnitLbl
        '
        Me.HPB1UnitLbl.Location = New System.Drawing.Point(8, 82)
        Me.HPB1UnitLbl.Name = "HPB1UnitLbl"
        Me.HPB1UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.HPB1UnitLbl.TabIndex = 119
        Me.HPB1UnitLbl.Text = "HPB1 Unit"
        '
        'Int1TxBx
        '
        Me.Int1TxBx.Location = New System.Drawing.Point(114, 82)
        Me.Int1TxBx.Name = "Int1TxBx"
        Me.Int1TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int1TxBx.TabIndex = 120
        '
        'Der1TxBx
        '
        Me.Der1TxBx.Location = New System.Drawing.Point(220, 82)
        Me.Der1TxBx.Name = "Der1TxBx"
        Me.Der1TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der1TxBx.TabIndex = 121
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(326, 82)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(100, 20)
        Me.Label29.TabIndex = 122
        Me.Label29.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(8, 110)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(100, 20)
        Me.Label30.TabIndex = 123
        Me.Label30.Text = ""
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(114, 110)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(100, 20)
        Me.Label31.TabIndex = 124
        Me.Label31.Text = ""
        '
        'PIDCmBx1T
        '
        Me.PIDCmBx1T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx1T.Location = New System.Drawing.Point(220, 110)
        Me.PIDCmBx1T.Name = "PIDCmBx1T"
        Me.PIDCmBx1T.Size = New System.Drawing.Size(110, 24)
        Me.PIDCmBx1T.TabIndex = 125
        '
        'HPB1TxBx
        '
        Me.HPB1TxBx.Location = New System.Drawing.Point(336, 110)
        Me.HPB1TxBx.Name = "HPB1TxBx"
        Me.HPB1TxBx.Size = New System.Drawing.Size(100, 22)
        Me.HPB1TxBx.TabIndex = 126
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(8, 140)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 20)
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
        Me.CasInnerGrpBx.Location = New System.Drawing.Point(8, 962)
        Me.CasInnerGrpBx.Name = "CasInnerGrpBx"
        Me.CasInnerGrpBx.Size = New System.Drawing.Size(450, 148)
        Me.CasInnerGrpBx.TabIndex = 128
        Me.CasInnerGrpBx.Text = "Cas Inner"
        '
        'CPB2UnitLbl
        '
        Me.CPB2UnitLbl.Location = New System.Drawing.Point(8, 24)
        Me.CPB2UnitLbl.Name = "CPB2UnitLbl"
        Me.CPB2UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.CPB2UnitLbl.TabIndex = 129
        Me.CPB2UnitLbl.Text = "CPB2 Unit"
        '
        'CPB2TxBx
        '
        Me.CPB2TxBx.Location = New System.Drawing.Point(114, 24)
        Me.CPB2TxBx.Name = "CPB2TxBx"
        Me.CPB2TxBx.Size = New System.Drawing.Size(100, 22)
        Me.CPB2TxBx.TabIndex = 130
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(220, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 20)
        Me.Label13.TabIndex = 131
        Me.Label13.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(326, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 20)
        Me.Label14.TabIndex = 132
        Me.Label14.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(100, 20)
        Me.Label15.TabIndex = 133
        Me.Label15.Text = ""
        '
        'HPB2UnitLbl
        '
        Me.HPB2UnitLbl.Location = New System.Drawing.Point(114, 52)
        Me.HPB2UnitLbl.Name = "HPB2UnitLbl"
        Me.HPB2UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.HPB2UnitLbl.TabIndex = 134
        Me.HPB2UnitLbl.Text = "HPB2 Unit"
        '
        'Int2TxBx
        '
        Me.Int2TxBx.Location = New System.Drawing.Point(220, 52)
        Me.Int2TxBx.Name = "Int2TxBx"
        Me.Int2TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int2TxBx.TabIndex = 135
        '
        'Der2TxBx
        '
        Me.Der2TxBx.Location = New System.Drawing.Point(326, 52)
        Me.Der2TxBx.Name = "Der2TxBx"
        Me.Der2TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der2TxBx.TabIndex = 136
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(8, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.TabIndex = 137
        Me.Label17.Text = ""
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(114, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 20)
        Me.Label20.TabIndex = 138
        Me.Label20.Text = ""
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(220, 80)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 20)
        Me.Label22.TabIndex = 139
        Me.Label22.Text = ""
        '
        'PIDCmBx2T
        '
        Me.PIDCmBx2T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx2T.Location = New System.Drawing.Point(326, 80)
        Me.PIDCmBx2T.Name = "PIDCmBx2T"
        Me.PIDCmBx2T.Size = New System.Drawing.Size(110, 24)
        Me.PIDCmBx2T.TabIndex = 140
        '
        'HPB2TxBx
        '
        Me.HPB2TxBx.Location = New System.Drawing.Point(8, 110)
        Me.HPB2TxBx.Name = "HPB2TxBx"
        Me.HPB2TxBx.Size = New System.Drawing.Size(100, 22)
        Me.HPB2TxBx.TabIndex = 141
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(114, 110)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(100, 20)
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
        Me.CasOuterGrpBx.Location = New System.Drawing.Point(8, 1118)
        Me.CasOuterGrpBx.Name = "CasOuterGrpBx"
        Me.CasOuterGrpBx.Size = New System.Drawing.Size(450, 148)
        Me.CasOuterGrpBx.TabIndex = 143
        Me.CasOuterGrpBx.Text = "Cas Outer"
        '
        'CPB3UnitLbl
        '
        Me.CPB3UnitLbl.Location = New System.Drawing.Point(8, 24)
        Me.CPB3UnitLbl.Name = "CPB3UnitLbl"
        Me.CPB3UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.CPB3UnitLbl.TabIndex = 144
        Me.CPB3UnitLbl.Text = "CPB3 Unit"
        '
        'CPB3TxBx
        '
        Me.CPB3TxBx.Location = New System.Drawing.Point(114, 24)
        Me.CPB3TxBx.Name = "CPB3TxBx"
        Me.CPB3TxBx.Size = New System.Drawing.Size(100, 22)
        Me.CPB3TxBx.TabIndex = 145
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(220, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(100, 20)
        Me.Label25.TabIndex = 146
        Me.Label25.Text = ""
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(326, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 20)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = ""
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(8, 52)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(100, 20)
        Me.Label28.TabIndex = 148
        Me.Label28.Text = ""
        '
        'HPB3UnitLbl
        '
        Me.HPB3UnitLbl.Location = New System.Drawing.Point(114, 52)
        Me.HPB3UnitLbl.Name = "HPB3UnitLbl"
        Me.HPB3UnitLbl.Size = New System.Drawing.Size(100, 20)
        Me.HPB3UnitLbl.TabIndex = 149
        Me.HPB3UnitLbl.Text = "HPB3 Unit"
        '
        'Int3TxBx
        '
        Me.Int3TxBx.Location = New System.Drawing.Point(220, 52)
        Me.Int3TxBx.Name = "Int3TxBx"
        Me.Int3TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Int3TxBx.TabIndex = 150
        '
        'Der3TxBx
        '
        Me.Der3TxBx.Location = New System.Drawing.Point(326, 52)
        Me.Der3TxBx.Name = "Der3TxBx"
        Me.Der3TxBx.Size = New System.Drawing.Size(100, 22)
        Me.Der3TxBx.TabIndex = 151
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 80)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(100, 20)
        Me.Label35.TabIndex = 152
        Me.Label35.Text = ""
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(114, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 20)
        Me.Label36.TabIndex = 153
        Me.Label36.Text = ""
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(220, 80)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(100, 20)
        Me.Label37.TabIndex = 154
        Me.Label37.Text = ""
        '
        'PIDCmBx3T
        '
        Me.PIDCmBx3T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx3T.Location = New System.Drawing.Point(326, 80)
        Me.PIDCmBx3T.Name = "PIDCmBx3T"
        Me.PIDCmBx3T.Size = New System.Drawing.Size(110, 24)
        Me.PIDCmBx3T.TabIndex = 155
        '
        'HPB3TxBx
        '
        Me.HPB3TxBx.Location = New System.Drawing.Point(8, 110)
        Me.HPB3TxBx.Name = "HPB3TxBx"
        Me.HPB3TxBx.Size = New System.Drawing.Size(100, 22)
        Me.HPB3TxBx.TabIndex = 156
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(114, 110)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 20)
        Me.Label38.TabIndex = 157
        Me.Label38.Text = ""
        '
        'PIDActiveLbl
        '
        Me.PIDActiveLbl.Location = New System.Drawing.Point(114, 140)
        Me.PIDActiveLbl.Name = "PIDActiveLbl"
        Me.PIDActiveLbl.Size = New System.Drawing.Size(100, 20)
        Me.PIDActiveLbl.TabIndex = 158
        Me.PIDActiveLbl.Text = "PIDActive"
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(114, 50)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(100, 20)
        Me.Label42.TabIndex = 159
        Me.Label42.Text = ""
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(220, 50)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 20)
        Me.Label41.TabIndex = 160
        Me.Label41.Text = ""
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(326, 50)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(100, 20)
        Me.Label40.TabIndex = 161
        Me.Label40.Text = ""
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 76)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(100, 20)
        Me.Label39.TabIndex = 162
        Me.Label39.Text = ""
        '
        'CrossOvrTypeCmBx
        '
        Me.CrossOvrTypeCmBx.Items.AddRange(New Object() {"Set Point", "Process Value"})
        Me.CrossOvrTypeCmBx.Location = New System.Drawing.Point(114, 76)
        Me.CrossOvrTypeCmBx.Name = "CrossOvrTypeCmBx"
        Me.CrossOvrTypeCmBx.Size = New System.Drawing.Size(110, 24)
        Me.CrossOvrTypeCmBx.TabIndex = 163
        '
        'PidSets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(946, 1338)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.F4TCrossGrpBx)
        Me.Controls.Add(Me.F4TPIDSetGrpBx)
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
