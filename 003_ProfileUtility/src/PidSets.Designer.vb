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
        Me.Int3BTxBx = New TextBox() With {.Name = "Int3BTxBx", .Location = New Point(8, 24), .Size = New Size(100, 22), .TabIndex = 0}
        Me.CasIntBLbl = New Label() With {.Name = "CasIntBLbl", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 1, .Text = "Cas Int B"}
        Me.PB3BTxBx = New TextBox() With {.Name = "PB3BTxBx", .Location = New Point(220, 24), .Size = New Size(100, 22), .TabIndex = 2}
        Me.CasPBBLbl = New Label() With {.Name = "CasPBBLbl", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 3, .Text = "Cas PBB"}
        Me.His3ATxBx = New TextBox() With {.Name = "His3ATxBx", .Location = New Point(8, 52), .Size = New Size(100, 22), .TabIndex = 4}
        Me.CasHisALbl = New Label() With {.Name = "CasHisALbl", .Location = New Point(114, 52), .Size = New Size(100, 20), .TabIndex = 5, .Text = "Cas His A"}
        Me.DB3ATxBx = New TextBox() With {.Name = "DB3ATxBx", .Location = New Point(220, 52), .Size = New Size(100, 22), .TabIndex = 6}
        Me.CasDBALbl = New Label() With {.Name = "CasDBALbl", .Location = New Point(326, 52), .Size = New Size(100, 20), .TabIndex = 7, .Text = "Cas DBA"}
        Me.Der3ATxBx = New TextBox() With {.Name = "Der3ATxBx", .Location = New Point(8, 80), .Size = New Size(100, 22), .TabIndex = 8}
        Me.CasDerALbl = New Label() With {.Name = "CasDerALbl", .Location = New Point(114, 80), .Size = New Size(100, 20), .TabIndex = 9, .Text = "Cas Der A"}
        Me.Int3ATxBx = New TextBox() With {.Name = "Int3ATxBx", .Location = New Point(220, 80), .Size = New Size(100, 22), .TabIndex = 10}
        Me.CasIntALbl = New Label() With {.Name = "CasIntALbl", .Location = New Point(326, 80), .Size = New Size(100, 20), .TabIndex = 11, .Text = "Cas Int A"}
        Me.CascadeLbl = New Label() With {.Name = "CascadeLbl", .Location = New Point(8, 108), .Size = New Size(100, 20), .TabIndex = 12, .Text = "Cascade"}
        Me.PidSetCmBx3 = New ComboBox() With {.Name = "PidSetCmBx3", .Location = New Point(114, 108), .Size = New Size(110, 24), .TabIndex = 13}
        Me.PB3ATxBx = New TextBox() With {.Name = "PB3ATxBx", .Location = New Point(230, 108), .Size = New Size(100, 22), .TabIndex = 14}
        Me.CasPBALbl = New Label() With {.Name = "CasPBALbl", .Location = New Point(336, 108), .Size = New Size(100, 20), .TabIndex = 15, .Text = "Cas PBA"}
        Me.ReturnBtn = New Button() With {.Name = "ReturnBtn", .Location = New Point(8, 8), .Size = New Size(100, 26), .TabIndex = 16, .Text = "Return", .UseVisualStyleBackColor = True}
        Me.His1AUnitLbl = New Label() With {.Name = "His1AUnitLbl", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 17, .Text = "His 1 AUnit"}
        Me.DB1AUnitLbl = New Label() With {.Name = "DB1AUnitLbl", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 18, .Text = "DB1 AUnit"}
        Me.Der1AUnitLbl = New Label() With {.Name = "Der1AUnitLbl", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 19, .Text = "Der 1 AUnit"}
        Me.Int1AUnitLbl = New Label() With {.Name = "Int1AUnitLbl", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 20, .Text = "Int 1 AUnit"}
        Me.PB1AUnitLbl = New Label() With {.Name = "PB1AUnitLbl", .Location = New Point(8, 50), .Size = New Size(100, 20), .TabIndex = 21, .Text = "PB1 AUnit"}
        Me.His1BUnitLbl = New Label() With {.Name = "His1BUnitLbl", .Location = New Point(114, 50), .Size = New Size(100, 20), .TabIndex = 22, .Text = "His 1 BUnit"}
        Me.DB1BUnitLbl = New Label() With {.Name = "DB1BUnitLbl", .Location = New Point(220, 50), .Size = New Size(100, 20), .TabIndex = 23, .Text = "DB1 BUnit"}
        Me.Der1BUnitLbl = New Label() With {.Name = "Der1BUnitLbl", .Location = New Point(326, 50), .Size = New Size(100, 20), .TabIndex = 24, .Text = "Der 1 BUnit"}
        Me.Int1BUnitLbl = New Label() With {.Name = "Int1BUnitLbl", .Location = New Point(8, 76), .Size = New Size(100, 20), .TabIndex = 25, .Text = "Int 1 BUnit"}
        Me.PB1BUnitLbl = New Label() With {.Name = "PB1BUnitLbl", .Location = New Point(114, 76), .Size = New Size(100, 20), .TabIndex = 26, .Text = "PB1 BUnit"}
        Me.His2BUnitLbl = New Label() With {.Name = "His2BUnitLbl", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 27, .Text = "His 2 BUnit"}
        Me.DB2BUnitLbl = New Label() With {.Name = "DB2BUnitLbl", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 28, .Text = "DB2 BUnit"}
        Me.Der2BUnitLbl = New Label() With {.Name = "Der2BUnitLbl", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 29, .Text = "Der 2 BUnit"}
        Me.Int2BUnitLbl = New Label() With {.Name = "Int2BUnitLbl", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 30, .Text = "Int 2 BUnit"}
        Me.PB2BUnitLbl = New Label() With {.Name = "PB2BUnitLbl", .Location = New Point(8, 50), .Size = New Size(100, 20), .TabIndex = 31, .Text = "PB2 BUnit"}
        Me.His2AUnitLbl = New Label() With {.Name = "His2AUnitLbl", .Location = New Point(114, 50), .Size = New Size(100, 20), .TabIndex = 32, .Text = "His 2 AUnit"}
        Me.DB2AUnitLbl = New Label() With {.Name = "DB2AUnitLbl", .Location = New Point(220, 50), .Size = New Size(100, 20), .TabIndex = 33, .Text = "DB2 AUnit"}
        Me.Der2AUnitLbl = New Label() With {.Name = "Der2AUnitLbl", .Location = New Point(326, 50), .Size = New Size(100, 20), .TabIndex = 34, .Text = "Der 2 AUnit"}
        Me.Int2AUnitLbl = New Label() With {.Name = "Int2AUnitLbl", .Location = New Point(8, 76), .Size = New Size(100, 20), .TabIndex = 35, .Text = "Int 2 AUnit"}
        Me.PB2AUnitLbl = New Label() With {.Name = "PB2AUnitLbl", .Location = New Point(114, 76), .Size = New Size(100, 20), .TabIndex = 36, .Text = "PB2 AUnit"}
        Me.His3BUnitLbl = New Label() With {.Name = "His3BUnitLbl", .Location = New Point(8, 138), .Size = New Size(100, 20), .TabIndex = 37, .Text = "His 3 BUnit"}
        Me.DB3BUnitLbl = New Label() With {.Name = "DB3BUnitLbl", .Location = New Point(114, 138), .Size = New Size(100, 20), .TabIndex = 38, .Text = "DB3 BUnit"}
        Me.Der3BUnitLbl = New Label() With {.Name = "Der3BUnitLbl", .Location = New Point(220, 138), .Size = New Size(100, 20), .TabIndex = 39, .Text = "Der 3 BUnit"}
        Me.Int3BUnitLbl = New Label() With {.Name = "Int3BUnitLbl", .Location = New Point(326, 138), .Size = New Size(100, 20), .TabIndex = 40, .Text = "Int 3 BUnit"}
        Me.PB3BUnitLbl = New Label() With {.Name = "PB3BUnitLbl", .Location = New Point(8, 164), .Size = New Size(100, 20), .TabIndex = 41, .Text = "PB3 BUnit"}
        Me.His3AUnitLbl = New Label() With {.Name = "His3AUnitLbl", .Location = New Point(114, 164), .Size = New Size(100, 20), .TabIndex = 42, .Text = "His 3 AUnit"}
        Me.DB3AUnitLbl = New Label() With {.Name = "DB3AUnitLbl", .Location = New Point(220, 164), .Size = New Size(100, 20), .TabIndex = 43, .Text = "DB3 AUnit"}
        Me.Der3AUnitLbl = New Label() With {.Name = "Der3AUnitLbl", .Location = New Point(326, 164), .Size = New Size(100, 20), .TabIndex = 44, .Text = "Der 3 AUnit"}
        Me.Int3AUnitLbl = New Label() With {.Name = "Int3AUnitLbl", .Location = New Point(8, 190), .Size = New Size(100, 20), .TabIndex = 45, .Text = "Int 3 AUnit"}
        Me.PB3AUnitLbl = New Label() With {.Name = "PB3AUnitLbl", .Location = New Point(114, 190), .Size = New Size(100, 20), .TabIndex = 46, .Text = "PB3 AUnit"}
        Me.F4TCrossGrpBx = New GroupBox() With {.Name = "F4TCrossGrpBx", .Location = New Point(8, 44), .Size = New Size(440, 230), .TabIndex = 47, .Text = "F4 TCross"}
        Me.PidSetActiveLbl = New Label() With {.Name = "PidSetActiveLbl", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 48, .Text = "Pid Set Active"}
        Me.Crossover4TxBx = New TextBox() With {.Name = "Crossover4TxBx", .Location = New Point(8, 188), .Size = New Size(100, 22), .TabIndex = 49}
        Me.Crossover3TxBx = New TextBox() With {.Name = "Crossover3TxBx", .Location = New Point(8, 162), .Size = New Size(100, 22), .TabIndex = 50}
        Me.Crossover2TxBx = New TextBox() With {.Name = "Crossover2TxBx", .Location = New Point(8, 136), .Size = New Size(100, 22), .TabIndex = 51}
        Me.Crossover1TxBx = New TextBox() With {.Name = "Crossover1TxBx", .Location = New Point(8, 110), .Size = New Size(100, 22), .TabIndex = 52}
        Me.Label9 = New Label() With {.Name = "Label9", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 53, .Text = ""}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 54, .Text = ""}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 55, .Text = ""}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 56, .Text = ""}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(8, 50), .Size = New Size(100, 20), .TabIndex = 57, .Text = ""}
        Me.ZoneCmBx = New ComboBox() With {.Name = "ZoneCmBx", .Location = New Point(114, 24), .Size = New Size(110, 24), .TabIndex = 58}
        Me.ZoneLbl = New Label() With {.Name = "ZoneLbl", .Location = New Point(230, 24), .Size = New Size(100, 20), .TabIndex = 59, .Text = "Zone"}
        Me.F4TPIDSetGrpBx = New GroupBox() With {.Name = "F4TPIDSetGrpBx", .Location = New Point(456, 44), .Size = New Size(474, 1280), .TabIndex = 60, .Text = "F4 TPIDSet"}
        Me.CPB1UnitLbl = New Label() With {.Name = "CPB1UnitLbl", .Location = New Point(336, 24), .Size = New Size(100, 20), .TabIndex = 61, .Text = "CPB1 Unit"}
        Me.PB1ALbl = New Label() With {.Name = "PB1ALbl", .Location = New Point(220, 76), .Size = New Size(100, 20), .TabIndex = 62, .Text = "PB1 A"}
        Me.PIDSet1GrpBx = New GroupBox() With {.Name = "PIDSet1GrpBx", .Location = New Point(8, 170), .Size = New Size(450, 256), .TabIndex = 63, .Text = "PIDSet 1"}
        Me.PIDSet2GrpBx = New GroupBox() With {.Name = "PIDSet2GrpBx", .Location = New Point(8, 434), .Size = New Size(450, 256), .TabIndex = 64, .Text = "PIDSet 2"}
        Me.His2BTxBx = New TextBox() With {.Name = "His2BTxBx", .Location = New Point(220, 76), .Size = New Size(100, 22), .TabIndex = 65}
        Me.His2BLbl = New Label() With {.Name = "His2BLbl", .Location = New Point(326, 76), .Size = New Size(100, 20), .TabIndex = 66, .Text = "His 2 B"}
        Me.DB2BTxBx = New TextBox() With {.Name = "DB2BTxBx", .Location = New Point(8, 104), .Size = New Size(100, 22), .TabIndex = 67}
        Me.DB2BLbl = New Label() With {.Name = "DB2BLbl", .Location = New Point(114, 104), .Size = New Size(100, 20), .TabIndex = 68, .Text = "DB2 B"}
        Me.Der2BTxBx = New TextBox() With {.Name = "Der2BTxBx", .Location = New Point(220, 104), .Size = New Size(100, 22), .TabIndex = 69}
        Me.Der2BLbl = New Label() With {.Name = "Der2BLbl", .Location = New Point(326, 104), .Size = New Size(100, 20), .TabIndex = 70, .Text = "Der 2 B"}
        Me.Int2BTxBx = New TextBox() With {.Name = "Int2BTxBx", .Location = New Point(8, 132), .Size = New Size(100, 22), .TabIndex = 71}
        Me.Int2BLbl = New Label() With {.Name = "Int2BLbl", .Location = New Point(114, 132), .Size = New Size(100, 20), .TabIndex = 72, .Text = "Int 2 B"}
        Me.PB2BTxBx = New TextBox() With {.Name = "PB2BTxBx", .Location = New Point(220, 132), .Size = New Size(100, 22), .TabIndex = 73}
        Me.PB2BLbl = New Label() With {.Name = "PB2BLbl", .Location = New Point(326, 132), .Size = New Size(100, 20), .TabIndex = 74, .Text = "PB2 B"}
        Me.His2ATxBx = New TextBox() With {.Name = "His2ATxBx", .Location = New Point(8, 160), .Size = New Size(100, 22), .TabIndex = 75}
        Me.His2ALbl = New Label() With {.Name = "His2ALbl", .Location = New Point(114, 160), .Size = New Size(100, 20), .TabIndex = 76, .Text = "His 2 A"}
        Me.DB2ATxBx = New TextBox() With {.Name = "DB2ATxBx", .Location = New Point(220, 160), .Size = New Size(100, 22), .TabIndex = 77}
        Me.DB2ALbl = New Label() With {.Name = "DB2ALbl", .Location = New Point(326, 160), .Size = New Size(100, 20), .TabIndex = 78, .Text = "DB2 A"}
        Me.Der2ATxBx = New TextBox() With {.Name = "Der2ATxBx", .Location = New Point(8, 188), .Size = New Size(100, 22), .TabIndex = 79}
        Me.Der2ALbl = New Label() With {.Name = "Der2ALbl", .Location = New Point(114, 188), .Size = New Size(100, 20), .TabIndex = 80, .Text = "Der 2 A"}
        Me.Int2ATxBx = New TextBox() With {.Name = "Int2ATxBx", .Location = New Point(220, 188), .Size = New Size(100, 22), .TabIndex = 81}
        Me.Int2ALbl = New Label() With {.Name = "Int2ALbl", .Location = New Point(326, 188), .Size = New Size(100, 20), .TabIndex = 82, .Text = "Int 2 A"}
        Me.PidSetLbl2 = New Label() With {.Name = "PidSetLbl2", .Location = New Point(8, 216), .Size = New Size(100, 20), .TabIndex = 83, .Text = "Pid Set 2"}
        Me.PidSetCmBx2 = New ComboBox() With {.Name = "PidSetCmBx2", .Location = New Point(114, 216), .Size = New Size(110, 24), .TabIndex = 84}
        Me.PB2ATxBx = New TextBox() With {.Name = "PB2ATxBx", .Location = New Point(230, 216), .Size = New Size(100, 22), .TabIndex = 85}
        Me.PB2ALbl = New Label() With {.Name = "PB2ALbl", .Location = New Point(336, 216), .Size = New Size(100, 20), .TabIndex = 86, .Text = "PB2 A"}
        Me.His1BTxBx = New TextBox() With {.Name = "His1BTxBx", .Location = New Point(326, 76), .Size = New Size(100, 22), .TabIndex = 87}
        Me.Label6 = New Label() With {.Name = "Label6", .Location = New Point(8, 104), .Size = New Size(100, 20), .TabIndex = 88, .Text = ""}
        Me.DB1BTxBx = New TextBox() With {.Name = "DB1BTxBx", .Location = New Point(114, 104), .Size = New Size(100, 22), .TabIndex = 89}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(220, 104), .Size = New Size(100, 20), .TabIndex = 90, .Text = ""}
        Me.Der1BTxBx = New TextBox() With {.Name = "Der1BTxBx", .Location = New Point(326, 104), .Size = New Size(100, 22), .TabIndex = 91}
        Me.Der1BLbl = New Label() With {.Name = "Der1BLbl", .Location = New Point(8, 132), .Size = New Size(100, 20), .TabIndex = 92, .Text = "Der 1 B"}
        Me.Int1BTxBx = New TextBox() With {.Name = "Int1BTxBx", .Location = New Point(114, 132), .Size = New Size(100, 22), .TabIndex = 93}
        Me.Int1BLbl = New Label() With {.Name = "Int1BLbl", .Location = New Point(220, 132), .Size = New Size(100, 20), .TabIndex = 94, .Text = "Int 1 B"}
        Me.PB1BTxBx = New TextBox() With {.Name = "PB1BTxBx", .Location = New Point(326, 132), .Size = New Size(100, 22), .TabIndex = 95}
        Me.PB1BLbl = New Label() With {.Name = "PB1BLbl", .Location = New Point(8, 160), .Size = New Size(100, 20), .TabIndex = 96, .Text = "PB1 B"}
        Me.His1ATxBx = New TextBox() With {.Name = "His1ATxBx", .Location = New Point(114, 160), .Size = New Size(100, 22), .TabIndex = 97}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(220, 160), .Size = New Size(100, 20), .TabIndex = 98, .Text = ""}
        Me.DB1ATxBx = New TextBox() With {.Name = "DB1ATxBx", .Location = New Point(326, 160), .Size = New Size(100, 22), .TabIndex = 99}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(8, 188), .Size = New Size(100, 20), .TabIndex = 100, .Text = ""}
        Me.Der1ATxBx = New TextBox() With {.Name = "Der1ATxBx", .Location = New Point(114, 188), .Size = New Size(100, 22), .TabIndex = 101}
        Me.Der1ALbl = New Label() With {.Name = "Der1ALbl", .Location = New Point(220, 188), .Size = New Size(100, 20), .TabIndex = 102, .Text = "Der 1 A"}
        Me.Int1ATxBx = New TextBox() With {.Name = "Int1ATxBx", .Location = New Point(326, 188), .Size = New Size(100, 22), .TabIndex = 103}
        Me.Int1ALbl = New Label() With {.Name = "Int1ALbl", .Location = New Point(8, 216), .Size = New Size(100, 20), .TabIndex = 104, .Text = "Int 1 A"}
        Me.PidSetLbl1 = New Label() With {.Name = "PidSetLbl1", .Location = New Point(114, 216), .Size = New Size(100, 20), .TabIndex = 105, .Text = "Pid Set 1"}
        Me.PidSetCmBx1 = New ComboBox() With {.Name = "PidSetCmBx1", .Location = New Point(220, 216), .Size = New Size(110, 24), .TabIndex = 106}
        Me.PB1ATxBx = New TextBox() With {.Name = "PB1ATxBx", .Location = New Point(336, 216), .Size = New Size(100, 22), .TabIndex = 107}
        Me.CascadeGrpBx = New GroupBox() With {.Name = "CascadeGrpBx", .Location = New Point(8, 698), .Size = New Size(450, 256), .TabIndex = 108, .Text = "Cascade"}
        Me.His3BTxBx = New TextBox() With {.Name = "His3BTxBx", .Location = New Point(220, 190), .Size = New Size(100, 22), .TabIndex = 109}
        Me.CasHisBLbl = New Label() With {.Name = "CasHisBLbl", .Location = New Point(326, 190), .Size = New Size(100, 20), .TabIndex = 110, .Text = "Cas His B"}
        Me.DB3BTxBx = New TextBox() With {.Name = "DB3BTxBx", .Location = New Point(8, 218), .Size = New Size(100, 22), .TabIndex = 111}
        Me.CasDBBLbl = New Label() With {.Name = "CasDBBLbl", .Location = New Point(114, 218), .Size = New Size(100, 20), .TabIndex = 112, .Text = "Cas DBB"}
        Me.Der3BTxBx = New TextBox() With {.Name = "Der3BTxBx", .Location = New Point(220, 218), .Size = New Size(100, 22), .TabIndex = 113}
        Me.CasDerBLbl = New Label() With {.Name = "CasDerBLbl", .Location = New Point(326, 218), .Size = New Size(100, 20), .TabIndex = 114, .Text = "Cas Der B"}
        Me.CPB1TxBx = New TextBox() With {.Name = "CPB1TxBx", .Location = New Point(8, 54), .Size = New Size(100, 22), .TabIndex = 115}
        Me.Label27 = New Label() With {.Name = "Label27", .Location = New Point(114, 54), .Size = New Size(100, 20), .TabIndex = 116, .Text = ""}
        Me.Label18 = New Label() With {.Name = "Label18", .Location = New Point(220, 54), .Size = New Size(100, 20), .TabIndex = 117, .Text = ""}
        Me.Label19 = New Label() With {.Name = "Label19", .Location = New Point(326, 54), .Size = New Size(100, 20), .TabIndex = 118, .Text = ""}
        Me.HPB1UnitLbl = New Label() With {.Name = "HPB1UnitLbl", .Location = New Point(8, 82), .Size = New Size(100, 20), .TabIndex = 119, .Text = "HPB1 Unit"}
        Me.Int1TxBx = New TextBox() With {.Name = "Int1TxBx", .Location = New Point(114, 82), .Size = New Size(100, 22), .TabIndex = 120}
        Me.Der1TxBx = New TextBox() With {.Name = "Der1TxBx", .Location = New Point(220, 82), .Size = New Size(100, 22), .TabIndex = 121}
        Me.Label29 = New Label() With {.Name = "Label29", .Location = New Point(326, 82), .Size = New Size(100, 20), .TabIndex = 122, .Text = ""}
        Me.Label30 = New Label() With {.Name = "Label30", .Location = New Point(8, 110), .Size = New Size(100, 20), .TabIndex = 123, .Text = ""}
        Me.Label31 = New Label() With {.Name = "Label31", .Location = New Point(114, 110), .Size = New Size(100, 20), .TabIndex = 124, .Text = ""}
        Me.PIDCmBx1T = New ComboBox() With {.Name = "PIDCmBx1T", .Location = New Point(220, 110), .Size = New Size(110, 24), .TabIndex = 125}
        Me.HPB1TxBx = New TextBox() With {.Name = "HPB1TxBx", .Location = New Point(336, 110), .Size = New Size(100, 22), .TabIndex = 126}
        Me.Label32 = New Label() With {.Name = "Label32", .Location = New Point(8, 140), .Size = New Size(100, 20), .TabIndex = 127, .Text = ""}
        Me.CasInnerGrpBx = New GroupBox() With {.Name = "CasInnerGrpBx", .Location = New Point(8, 962), .Size = New Size(450, 148), .TabIndex = 128, .Text = "Cas Inner"}
        Me.CPB2UnitLbl = New Label() With {.Name = "CPB2UnitLbl", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 129, .Text = "CPB2 Unit"}
        Me.CPB2TxBx = New TextBox() With {.Name = "CPB2TxBx", .Location = New Point(114, 24), .Size = New Size(100, 22), .TabIndex = 130}
        Me.Label13 = New Label() With {.Name = "Label13", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 131, .Text = ""}
        Me.Label14 = New Label() With {.Name = "Label14", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 132, .Text = ""}
        Me.Label15 = New Label() With {.Name = "Label15", .Location = New Point(8, 52), .Size = New Size(100, 20), .TabIndex = 133, .Text = ""}
        Me.HPB2UnitLbl = New Label() With {.Name = "HPB2UnitLbl", .Location = New Point(114, 52), .Size = New Size(100, 20), .TabIndex = 134, .Text = "HPB2 Unit"}
        Me.Int2TxBx = New TextBox() With {.Name = "Int2TxBx", .Location = New Point(220, 52), .Size = New Size(100, 22), .TabIndex = 135}
        Me.Der2TxBx = New TextBox() With {.Name = "Der2TxBx", .Location = New Point(326, 52), .Size = New Size(100, 22), .TabIndex = 136}
        Me.Label17 = New Label() With {.Name = "Label17", .Location = New Point(8, 80), .Size = New Size(100, 20), .TabIndex = 137, .Text = ""}
        Me.Label20 = New Label() With {.Name = "Label20", .Location = New Point(114, 80), .Size = New Size(100, 20), .TabIndex = 138, .Text = ""}
        Me.Label22 = New Label() With {.Name = "Label22", .Location = New Point(220, 80), .Size = New Size(100, 20), .TabIndex = 139, .Text = ""}
        Me.PIDCmBx2T = New ComboBox() With {.Name = "PIDCmBx2T", .Location = New Point(326, 80), .Size = New Size(110, 24), .TabIndex = 140}
        Me.HPB2TxBx = New TextBox() With {.Name = "HPB2TxBx", .Location = New Point(8, 110), .Size = New Size(100, 22), .TabIndex = 141}
        Me.Label23 = New Label() With {.Name = "Label23", .Location = New Point(114, 110), .Size = New Size(100, 20), .TabIndex = 142, .Text = ""}
        Me.CasOuterGrpBx = New GroupBox() With {.Name = "CasOuterGrpBx", .Location = New Point(8, 1118), .Size = New Size(450, 148), .TabIndex = 143, .Text = "Cas Outer"}
        Me.CPB3UnitLbl = New Label() With {.Name = "CPB3UnitLbl", .Location = New Point(8, 24), .Size = New Size(100, 20), .TabIndex = 144, .Text = "CPB3 Unit"}
        Me.CPB3TxBx = New TextBox() With {.Name = "CPB3TxBx", .Location = New Point(114, 24), .Size = New Size(100, 22), .TabIndex = 145}
        Me.Label25 = New Label() With {.Name = "Label25", .Location = New Point(220, 24), .Size = New Size(100, 20), .TabIndex = 146, .Text = ""}
        Me.Label26 = New Label() With {.Name = "Label26", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 147, .Text = ""}
        Me.Label28 = New Label() With {.Name = "Label28", .Location = New Point(8, 52), .Size = New Size(100, 20), .TabIndex = 148, .Text = ""}
        Me.HPB3UnitLbl = New Label() With {.Name = "HPB3UnitLbl", .Location = New Point(114, 52), .Size = New Size(100, 20), .TabIndex = 149, .Text = "HPB3 Unit"}
        Me.Int3TxBx = New TextBox() With {.Name = "Int3TxBx", .Location = New Point(220, 52), .Size = New Size(100, 22), .TabIndex = 150}
        Me.Der3TxBx = New TextBox() With {.Name = "Der3TxBx", .Location = New Point(326, 52), .Size = New Size(100, 22), .TabIndex = 151}
        Me.Label35 = New Label() With {.Name = "Label35", .Location = New Point(8, 80), .Size = New Size(100, 20), .TabIndex = 152, .Text = ""}
        Me.Label36 = New Label() With {.Name = "Label36", .Location = New Point(114, 80), .Size = New Size(100, 20), .TabIndex = 153, .Text = ""}
        Me.Label37 = New Label() With {.Name = "Label37", .Location = New Point(220, 80), .Size = New Size(100, 20), .TabIndex = 154, .Text = ""}
        Me.PIDCmBx3T = New ComboBox() With {.Name = "PIDCmBx3T", .Location = New Point(326, 80), .Size = New Size(110, 24), .TabIndex = 155}
        Me.HPB3TxBx = New TextBox() With {.Name = "HPB3TxBx", .Location = New Point(8, 110), .Size = New Size(100, 22), .TabIndex = 156}
        Me.Label38 = New Label() With {.Name = "Label38", .Location = New Point(114, 110), .Size = New Size(100, 20), .TabIndex = 157, .Text = ""}
        Me.PIDActiveLbl = New Label() With {.Name = "PIDActiveLbl", .Location = New Point(114, 140), .Size = New Size(100, 20), .TabIndex = 158, .Text = "PIDActive"}
        Me.Label42 = New Label() With {.Name = "Label42", .Location = New Point(114, 50), .Size = New Size(100, 20), .TabIndex = 159, .Text = ""}
        Me.Label41 = New Label() With {.Name = "Label41", .Location = New Point(220, 50), .Size = New Size(100, 20), .TabIndex = 160, .Text = ""}
        Me.Label40 = New Label() With {.Name = "Label40", .Location = New Point(326, 50), .Size = New Size(100, 20), .TabIndex = 161, .Text = ""}
        Me.Label39 = New Label() With {.Name = "Label39", .Location = New Point(8, 76), .Size = New Size(100, 20), .TabIndex = 162, .Text = ""}
        Me.CrossOvrTypeCmBx = New ComboBox() With {.Name = "CrossOvrTypeCmBx", .Location = New Point(114, 76), .Size = New Size(110, 24), .TabIndex = 163}
        Me.SuspendLayout()
        Me.PidSetCmBx1.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx2.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PidSetCmBx3.Items.AddRange(New Object() {"Set 1", "Set 2", "Set 3", "Set 4", "Set 5"})
        Me.PIDCmBx1T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx2T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.PIDCmBx3T.Items.AddRange(New Object() {"Main", "Alt 1", "Alt 2", "Alt 3", "Alt 4"})
        Me.CrossOvrTypeCmBx.Items.AddRange(New Object() {"Set Point", "Process Value"})
        Me.CascadeGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Int3BTxBx, Me.CasIntBLbl, Me.PB3BTxBx, Me.CasPBBLbl, Me.His3ATxBx, Me.CasHisALbl, Me.DB3ATxBx, Me.CasDBALbl, Me.Der3ATxBx, Me.CasDerALbl, Me.Int3ATxBx, Me.CasIntALbl, Me.CascadeLbl, Me.PidSetCmBx3, Me.PB3ATxBx, Me.CasPBALbl, Me.His3BUnitLbl, Me.DB3BUnitLbl, Me.Der3BUnitLbl, Me.Int3BUnitLbl, Me.PB3BUnitLbl, Me.His3AUnitLbl, Me.DB3AUnitLbl, Me.Der3AUnitLbl, Me.Int3AUnitLbl, Me.PB3AUnitLbl, Me.His3BTxBx, Me.CasHisBLbl, Me.DB3BTxBx, Me.CasDBBLbl, Me.Der3BTxBx, Me.CasDerBLbl})
        Me.PIDSet1GrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.His1AUnitLbl, Me.DB1AUnitLbl, Me.Der1AUnitLbl, Me.Int1AUnitLbl, Me.PB1AUnitLbl, Me.His1BUnitLbl, Me.DB1BUnitLbl, Me.Der1BUnitLbl, Me.Int1BUnitLbl, Me.PB1BUnitLbl, Me.PB1ALbl, Me.His1BTxBx, Me.Label6, Me.DB1BTxBx, Me.Label7, Me.Der1BTxBx, Me.Der1BLbl, Me.Int1BTxBx, Me.Int1BLbl, Me.PB1BTxBx, Me.PB1BLbl, Me.His1ATxBx, Me.Label5, Me.DB1ATxBx, Me.Label4, Me.Der1ATxBx, Me.Der1ALbl, Me.Int1ATxBx, Me.Int1ALbl, Me.PidSetLbl1, Me.PidSetCmBx1, Me.PB1ATxBx})
        Me.PIDSet2GrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.His2BUnitLbl, Me.DB2BUnitLbl, Me.Der2BUnitLbl, Me.Int2BUnitLbl, Me.PB2BUnitLbl, Me.His2AUnitLbl, Me.DB2AUnitLbl, Me.Der2AUnitLbl, Me.Int2AUnitLbl, Me.PB2AUnitLbl, Me.His2BTxBx, Me.His2BLbl, Me.DB2BTxBx, Me.DB2BLbl, Me.Der2BTxBx, Me.Der2BLbl, Me.Int2BTxBx, Me.Int2BLbl, Me.PB2BTxBx, Me.PB2BLbl, Me.His2ATxBx, Me.His2ALbl, Me.DB2ATxBx, Me.DB2ALbl, Me.Der2ATxBx, Me.Der2ALbl, Me.Int2ATxBx, Me.Int2ALbl, Me.PidSetLbl2, Me.PidSetCmBx2, Me.PB2ATxBx, Me.PB2ALbl})
        Me.F4TPIDSetGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.PidSetActiveLbl, Me.ZoneCmBx, Me.ZoneLbl, Me.CPB1UnitLbl, Me.PIDSet1GrpBx, Me.PIDSet2GrpBx, Me.CascadeGrpBx, Me.CPB1TxBx, Me.Label27, Me.Label18, Me.Label19, Me.HPB1UnitLbl, Me.Int1TxBx, Me.Der1TxBx, Me.Label29, Me.Label30, Me.Label31, Me.PIDCmBx1T, Me.HPB1TxBx, Me.Label32, Me.CasInnerGrpBx, Me.CasOuterGrpBx, Me.PIDActiveLbl})
        Me.F4TCrossGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.Crossover4TxBx, Me.Crossover3TxBx, Me.Crossover2TxBx, Me.Crossover1TxBx, Me.Label9, Me.Label8, Me.Label3, Me.Label2, Me.Label1, Me.Label42, Me.Label41, Me.Label40, Me.Label39, Me.CrossOvrTypeCmBx})
        Me.CasInnerGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.CPB2UnitLbl, Me.CPB2TxBx, Me.Label13, Me.Label14, Me.Label15, Me.HPB2UnitLbl, Me.Int2TxBx, Me.Der2TxBx, Me.Label17, Me.Label20, Me.Label22, Me.PIDCmBx2T, Me.HPB2TxBx, Me.Label23})
        Me.CasOuterGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.CPB3UnitLbl, Me.CPB3TxBx, Me.Label25, Me.Label26, Me.Label28, Me.HPB3UnitLbl, Me.Int3TxBx, Me.Der3TxBx, Me.Label35, Me.Label36, Me.Label37, Me.PIDCmBx3T, Me.HPB3TxBx, Me.Label38})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.ReturnBtn, Me.F4TCrossGrpBx, Me.F4TPIDSetGrpBx})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(946, 1338)
        Me.Name = "PidSets"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "PID Sets"
        Me.ResumeLayout(False)
    End Sub
End Class
