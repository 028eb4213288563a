Partial Class SystemSetup
    Inherits System.Windows.Forms.Form

    Friend WithEvents PLCCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents VibeCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents D4TCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents F4CkBx As System.Windows.Forms.CheckBox
    Friend WithEvents F4TCkBx As System.Windows.Forms.CheckBox

    Friend WithEvents TempGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents VibeGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents PLCGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents NetworkTxBx As System.Windows.Forms.TextBox
    Friend WithEvents NetworkLbl As System.Windows.Forms.Label
    Friend WithEvents IPTxBx As System.Windows.Forms.TextBox
    Friend WithEvents IPLbl As System.Windows.Forms.Label
    Friend WithEvents D4TGrpBx As System.Windows.Forms.GroupBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents InputLbl0 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx0 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl As System.Windows.Forms.Label
    Friend WithEvents Inputlbl As System.Windows.Forms.Label
    Friend WithEvents OutputLbl7 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx7 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl6 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx6 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl5 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx5 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl4 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl3 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl2 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl1 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents OutputLbl0 As System.Windows.Forms.Label
    Friend WithEvents OutTxBx0 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl11 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx11 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl10 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx10 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl9 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx9 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl8 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx8 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl7 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx7 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl6 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx6 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl5 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx5 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl4 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl3 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl2 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents InputLbl1 As System.Windows.Forms.Label
    Friend WithEvents InputTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx11 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx10 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx9 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx8 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx7 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx6 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx5 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents InputOffTxBx0 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents OutOffTxBx7 As TextBox

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.OutOffTxBx6 = New TextBox() With {.Name = "OutOffTxBx6", .Location = New Point(8, 318), .Size = New Size(100, 22), .TabIndex = 0}
        Me.OutOffTxBx5 = New TextBox() With {.Name = "OutOffTxBx5", .Location = New Point(8, 288), .Size = New Size(100, 22), .TabIndex = 1}
        Me.OutOffTxBx4 = New TextBox() With {.Name = "OutOffTxBx4", .Location = New Point(8, 258), .Size = New Size(100, 22), .TabIndex = 2}
        Me.OutOffTxBx3 = New TextBox() With {.Name = "OutOffTxBx3", .Location = New Point(8, 228), .Size = New Size(100, 22), .TabIndex = 3}
        Me.OutOffTxBx2 = New TextBox() With {.Name = "OutOffTxBx2", .Location = New Point(8, 198), .Size = New Size(100, 22), .TabIndex = 4}
        Me.OutOffTxBx1 = New TextBox() With {.Name = "OutOffTxBx1", .Location = New Point(8, 168), .Size = New Size(100, 22), .TabIndex = 5}
        Me.OutOffTxBx0 = New TextBox() With {.Name = "OutOffTxBx0", .Location = New Point(8, 138), .Size = New Size(100, 22), .TabIndex = 6}
        Me.PMCkBx = New CheckBox() With {.Name = "PMCkBx", .Location = New Point(8, 24), .Size = New Size(110, 22), .TabIndex = 7, .Text = "PM"}
        Me.ColorDialog1 = New ColorDialog()
        Me.IOOffColorBtn = New Button() With {.Name = "IOOffColorBtn", .Location = New Point(8, 24), .Size = New Size(100, 26), .TabIndex = 8, .Text = "IOOff Color", .UseVisualStyleBackColor = True}
        Me.Label5 = New Label() With {.Name = "Label5", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 9, .Text = ""}
        Me.IOOnColorBtn = New Button() With {.Name = "IOOnColorBtn", .Location = New Point(220, 24), .Size = New Size(100, 26), .TabIndex = 10, .Text = "IOOn Color", .UseVisualStyleBackColor = True}
        Me.SPLabel1 = New Label() With {.Name = "SPLabel1", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 11, .Text = "SP 1"}
        Me.MacAddrTxBx = New TextBox() With {.Name = "MacAddrTxBx", .Location = New Point(8, 24), .Size = New Size(100, 22), .TabIndex = 12}
        Me.MacLbl1 = New Label() With {.Name = "MacLbl1", .Location = New Point(8, 56), .Size = New Size(100, 20), .TabIndex = 13, .Text = "Mac 1"}
        Me.InOffColorBtn11 = New Button() With {.Name = "InOffColorBtn11", .Location = New Point(114, 468), .Size = New Size(100, 26), .TabIndex = 14, .Text = "In Off Color 11", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn10 = New Button() With {.Name = "InOffColorBtn10", .Location = New Point(114, 438), .Size = New Size(100, 26), .TabIndex = 15, .Text = "In Off Color 10", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn9 = New Button() With {.Name = "InOffColorBtn9", .Location = New Point(114, 408), .Size = New Size(100, 26), .TabIndex = 16, .Text = "In Off Color 9", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn8 = New Button() With {.Name = "InOffColorBtn8", .Location = New Point(114, 378), .Size = New Size(100, 26), .TabIndex = 17, .Text = "In Off Color 8", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn7 = New Button() With {.Name = "InOffColorBtn7", .Location = New Point(114, 348), .Size = New Size(100, 26), .TabIndex = 18, .Text = "In Off Color 7", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn6 = New Button() With {.Name = "InOffColorBtn6", .Location = New Point(114, 318), .Size = New Size(100, 26), .TabIndex = 19, .Text = "In Off Color 6", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn5 = New Button() With {.Name = "InOffColorBtn5", .Location = New Point(114, 288), .Size = New Size(100, 26), .TabIndex = 20, .Text = "In Off Color 5", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn4 = New Button() With {.Name = "InOffColorBtn4", .Location = New Point(114, 258), .Size = New Size(100, 26), .TabIndex = 21, .Text = "In Off Color 4", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn3 = New Button() With {.Name = "InOffColorBtn3", .Location = New Point(114, 228), .Size = New Size(100, 26), .TabIndex = 22, .Text = "In Off Color 3", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn2 = New Button() With {.Name = "InOffColorBtn2", .Location = New Point(114, 198), .Size = New Size(100, 26), .TabIndex = 23, .Text = "In Off Color 2", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn1 = New Button() With {.Name = "InOffColorBtn1", .Location = New Point(114, 168), .Size = New Size(100, 26), .TabIndex = 24, .Text = "In Off Color 1", .UseVisualStyleBackColor = True}
        Me.InOffColorBtn0 = New Button() With {.Name = "InOffColorBtn0", .Location = New Point(114, 138), .Size = New Size(100, 26), .TabIndex = 25, .Text = "In Off Color 0", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn7 = New Button() With {.Name = "OutOnColorBtn7", .Location = New Point(220, 348), .Size = New Size(100, 26), .TabIndex = 26, .Text = "Out On Color 7", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn6 = New Button() With {.Name = "OutOnColorBtn6", .Location = New Point(220, 318), .Size = New Size(100, 26), .TabIndex = 27, .Text = "Out On Color 6", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn5 = New Button() With {.Name = "OutOnColorBtn5", .Location = New Point(220, 288), .Size = New Size(100, 26), .TabIndex = 28, .Text = "Out On Color 5", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn4 = New Button() With {.Name = "OutOnColorBtn4", .Location = New Point(220, 258), .Size = New Size(100, 26), .TabIndex = 29, .Text = "Out On Color 4", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn3 = New Button() With {.Name = "OutOnColorBtn3", .Location = New Point(220, 228), .Size = New Size(100, 26), .TabIndex = 30, .Text = "Out On Color 3", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn2 = New Button() With {.Name = "OutOnColorBtn2", .Location = New Point(220, 198), .Size = New Size(100, 26), .TabIndex = 31, .Text = "Out On Color 2", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn1 = New Button() With {.Name = "OutOnColorBtn1", .Location = New Point(220, 168), .Size = New Size(100, 26), .TabIndex = 32, .Text = "Out On Color 1", .UseVisualStyleBackColor = True}
        Me.OutOnColorBtn0 = New Button() With {.Name = "OutOnColorBtn0", .Location = New Point(220, 138), .Size = New Size(100, 26), .TabIndex = 33, .Text = "Out On Color 0", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn7 = New Button() With {.Name = "OutOffColorBtn7", .Location = New Point(326, 348), .Size = New Size(100, 26), .TabIndex = 34, .Text = "Out Off Color 7", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn6 = New Button() With {.Name = "OutOffColorBtn6", .Location = New Point(326, 318), .Size = New Size(100, 26), .TabIndex = 35, .Text = "Out Off Color 6", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn5 = New Button() With {.Name = "OutOffColorBtn5", .Location = New Point(326, 288), .Size = New Size(100, 26), .TabIndex = 36, .Text = "Out Off Color 5", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn4 = New Button() With {.Name = "OutOffColorBtn4", .Location = New Point(326, 258), .Size = New Size(100, 26), .TabIndex = 37, .Text = "Out Off Color 4", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn3 = New Button() With {.Name = "OutOffColorBtn3", .Location = New Point(326, 228), .Size = New Size(100, 26), .TabIndex = 38, .Text = "Out Off Color 3", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn2 = New Button() With {.Name = "OutOffColorBtn2", .Location = New Point(326, 198), .Size = New Size(100, 26), .TabIndex = 39, .Text = "Out Off Color 2", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn1 = New Button() With {.Name = "OutOffColorBtn1", .Location = New Point(326, 168), .Size = New Size(100, 26), .TabIndex = 40, .Text = "Out Off Color 1", .UseVisualStyleBackColor = True}
        Me.OutOffColorBtn0 = New Button() With {.Name = "OutOffColorBtn0", .Location = New Point(326, 138), .Size = New Size(100, 26), .TabIndex = 41, .Text = "Out Off Color 0", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn11 = New Button() With {.Name = "InOnColorBtn11", .Location = New Point(8, 838), .Size = New Size(100, 26), .TabIndex = 42, .Text = "In On Color 11", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn10 = New Button() With {.Name = "InOnColorBtn10", .Location = New Point(8, 808), .Size = New Size(100, 26), .TabIndex = 43, .Text = "In On Color 10", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn9 = New Button() With {.Name = "InOnColorBtn9", .Location = New Point(8, 778), .Size = New Size(100, 26), .TabIndex = 44, .Text = "In On Color 9", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn8 = New Button() With {.Name = "InOnColorBtn8", .Location = New Point(8, 748), .Size = New Size(100, 26), .TabIndex = 45, .Text = "In On Color 8", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn7 = New Button() With {.Name = "InOnColorBtn7", .Location = New Point(8, 718), .Size = New Size(100, 26), .TabIndex = 46, .Text = "In On Color 7", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn6 = New Button() With {.Name = "InOnColorBtn6", .Location = New Point(8, 688), .Size = New Size(100, 26), .TabIndex = 47, .Text = "In On Color 6", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn5 = New Button() With {.Name = "InOnColorBtn5", .Location = New Point(8, 658), .Size = New Size(100, 26), .TabIndex = 48, .Text = "In On Color 5", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn4 = New Button() With {.Name = "InOnColorBtn4", .Location = New Point(8, 628), .Size = New Size(100, 26), .TabIndex = 49, .Text = "In On Color 4", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn3 = New Button() With {.Name = "InOnColorBtn3", .Location = New Point(8, 598), .Size = New Size(100, 26), .TabIndex = 50, .Text = "In On Color 3", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn2 = New Button() With {.Name = "InOnColorBtn2", .Location = New Point(8, 568), .Size = New Size(100, 26), .TabIndex = 51, .Text = "In On Color 2", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn1 = New Button() With {.Name = "InOnColorBtn1", .Location = New Point(8, 538), .Size = New Size(100, 26), .TabIndex = 52, .Text = "In On Color 1", .UseVisualStyleBackColor = True}
        Me.InOnColorBtn0 = New Button() With {.Name = "InOnColorBtn0", .Location = New Point(8, 508), .Size = New Size(100, 26), .TabIndex = 53, .Text = "In On Color 0", .UseVisualStyleBackColor = True}
        Me.Label10 = New Label() With {.Name = "Label10", .Location = New Point(8, 56), .Size = New Size(100, 20), .TabIndex = 54, .Text = ""}
        Me.Label9 = New Label() With {.Name = "Label9", .Location = New Point(114, 56), .Size = New Size(100, 20), .TabIndex = 55, .Text = ""}
        Me.Label8 = New Label() With {.Name = "Label8", .Location = New Point(220, 56), .Size = New Size(100, 20), .TabIndex = 56, .Text = ""}
        Me.Label7 = New Label() With {.Name = "Label7", .Location = New Point(326, 56), .Size = New Size(100, 20), .TabIndex = 57, .Text = ""}
        Me.EventOutGrpBx = New GroupBox() With {.Name = "EventOutGrpBx", .Location = New Point(8, 44), .Size = New Size(460, 90), .TabIndex = 58, .Text = "Event Out"}
        Me.EventOutFileTxBx = New TextBox() With {.Name = "EventOutFileTxBx", .Location = New Point(8, 24), .Size = New Size(100, 22), .TabIndex = 59}
        Me.Label11 = New Label() With {.Name = "Label11", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 60, .Text = ""}
        Me.Event914CkBx = New CheckBox() With {.Name = "Event914CkBx", .Location = New Point(220, 24), .Size = New Size(110, 22), .TabIndex = 61, .Text = "Event 914"}
        Me.VarNumCmBx = New ComboBox() With {.Name = "VarNumCmBx", .Location = New Point(336, 24), .Size = New Size(110, 24), .TabIndex = 62}
        Me.VariableLbl = New Label() With {.Name = "VariableLbl", .Location = New Point(8, 54), .Size = New Size(100, 20), .TabIndex = 63, .Text = "Variable"}
        Me.SettingsCkBx = New CheckBox() With {.Name = "SettingsCkBx", .Location = New Point(124, 24), .Size = New Size(110, 22), .TabIndex = 64, .Text = "Settings"}
        Me.MacAddrTxBx4 = New TextBox() With {.Name = "MacAddrTxBx4", .Location = New Point(114, 134), .Size = New Size(100, 22), .TabIndex = 65}
        Me.MacLbl4 = New Label() With {.Name = "MacLbl4", .Location = New Point(8, 134), .Size = New Size(100, 20), .TabIndex = 66, .Text = "Mac 4"}
        Me.VibeCkBx4 = New CheckBox() With {.Name = "VibeCkBx4", .Location = New Point(220, 134), .Size = New Size(110, 22), .TabIndex = 67, .Text = "Vibe 4"}
        Me.MacAddrTxBx3 = New TextBox() With {.Name = "MacAddrTxBx3", .Location = New Point(114, 108), .Size = New Size(100, 22), .TabIndex = 68}
        Me.MacLbl3 = New Label() With {.Name = "MacLbl3", .Location = New Point(8, 108), .Size = New Size(100, 20), .TabIndex = 69, .Text = "Mac 3"}
        Me.VibeCkBx3 = New CheckBox() With {.Name = "VibeCkBx3", .Location = New Point(220, 108), .Size = New Size(110, 22), .TabIndex = 70, .Text = "Vibe 3"}
        Me.MacAddrTxBx2 = New TextBox() With {.Name = "MacAddrTxBx2", .Location = New Point(114, 82), .Size = New Size(100, 22), .TabIndex = 71}
        Me.MacLbl2 = New Label() With {.Name = "MacLbl2", .Location = New Point(8, 82), .Size = New Size(100, 20), .TabIndex = 72, .Text = "Mac 2"}
        Me.VibeCkBx2 = New CheckBox() With {.Name = "VibeCkBx2", .Location = New Point(220, 82), .Size = New Size(110, 22), .TabIndex = 73, .Text = "Vibe 2"}
        Me.PLCCkBx = New CheckBox() With {.Name = "PLCCkBx", .Location = New Point(240, 24), .Size = New Size(110, 22), .TabIndex = 74, .Text = "PLC"}
        Me.VibeCkBx = New CheckBox() With {.Name = "VibeCkBx", .Location = New Point(356, 24), .Size = New Size(110, 22), .TabIndex = 75, .Text = "Vibe"}
        Me.D4TCkBx = New CheckBox() With {.Name = "D4TCkBx", .Location = New Point(8, 52), .Size = New Size(110, 22), .TabIndex = 76, .Text = "D4 T"}
        Me.F4CkBx = New CheckBox() With {.Name = "F4CkBx", .Location = New Point(124, 52), .Size = New Size(110, 22), .TabIndex = 77, .Text = "F4"}
        Me.F4TCkBx = New CheckBox() With {.Name = "F4TCkBx", .Location = New Point(240, 52), .Size = New Size(110, 22), .TabIndex = 78, .Text = "F4 T"}
        Me.TempGrpBx = New GroupBox() With {.Name = "TempGrpBx", .Location = New Point(476, 44), .Size = New Size(480, 90), .TabIndex = 79, .Text = "Temp"}
        Me.VibeGrpBx = New GroupBox() With {.Name = "VibeGrpBx", .Location = New Point(8, 142), .Size = New Size(354, 176), .TabIndex = 80, .Text = "Vibe"}
        Me.PLCGrpBx = New GroupBox() With {.Name = "PLCGrpBx", .Location = New Point(370, 142), .Size = New Size(440, 62), .TabIndex = 81, .Text = "PLC"}
        Me.NetworkTxBx = New TextBox() With {.Name = "NetworkTxBx", .Location = New Point(8, 24), .Size = New Size(100, 22), .TabIndex = 82}
        Me.NetworkLbl = New Label() With {.Name = "NetworkLbl", .Location = New Point(114, 24), .Size = New Size(100, 20), .TabIndex = 83, .Text = "Network"}
        Me.IPTxBx = New TextBox() With {.Name = "IPTxBx", .Location = New Point(220, 24), .Size = New Size(100, 22), .TabIndex = 84}
        Me.IPLbl = New Label() With {.Name = "IPLbl", .Location = New Point(326, 24), .Size = New Size(100, 20), .TabIndex = 85, .Text = "IP"}
        Me.D4TGrpBx = New GroupBox() With {.Name = "D4TGrpBx", .Location = New Point(8, 326), .Size = New Size(460, 1050), .TabIndex = 86, .Text = "D4 T"}
        Me.ExitButton = New Button() With {.Name = "ExitButton", .Location = New Point(8, 8), .Size = New Size(100, 26), .TabIndex = 87, .Text = "Exit", .UseVisualStyleBackColor = True}
        Me.InputLbl0 = New Label() With {.Name = "InputLbl0", .Location = New Point(114, 508), .Size = New Size(100, 20), .TabIndex = 88, .Text = "Input 0"}
        Me.InputTxBx0 = New TextBox() With {.Name = "InputTxBx0", .Location = New Point(220, 508), .Size = New Size(100, 22), .TabIndex = 89}
        Me.OutputLbl = New Label() With {.Name = "OutputLbl", .Location = New Point(8, 82), .Size = New Size(100, 20), .TabIndex = 90, .Text = "Output"}
        Me.Inputlbl = New Label() With {.Name = "Inputlbl", .Location = New Point(114, 82), .Size = New Size(100, 20), .TabIndex = 91, .Text = "Input"}
        Me.OutputLbl7 = New Label() With {.Name = "OutputLbl7", .Location = New Point(326, 718), .Size = New Size(100, 20), .TabIndex = 92, .Text = "Output 7"}
        Me.OutTxBx7 = New TextBox() With {.Name = "OutTxBx7", .Location = New Point(230, 904), .Size = New Size(100, 22), .TabIndex = 93}
        Me.OutputLbl6 = New Label() With {.Name = "OutputLbl6", .Location = New Point(326, 688), .Size = New Size(100, 20), .TabIndex = 94, .Text = "Output 6"}
        Me.OutTxBx6 = New TextBox() With {.Name = "OutTxBx6", .Location = New Point(230, 878), .Size = New Size(100, 22), .TabIndex = 95}
        Me.OutputLbl5 = New Label() With {.Name = "OutputLbl5", .Location = New Point(326, 658), .Size = New Size(100, 20), .TabIndex = 96, .Text = "Output 5"}
        Me.OutTxBx5 = New TextBox() With {.Name = "OutTxBx5", .Location = New Point(8, 1008), .Size = New Size(100, 22), .TabIndex = 97}
        Me.OutputLbl4 = New Label() With {.Name = "OutputLbl4", .Location = New Point(326, 628), .Size = New Size(100, 20), .TabIndex = 98, .Text = "Output 4"}
        Me.OutTxBx4 = New TextBox() With {.Name = "OutTxBx4", .Location = New Point(8, 982), .Size = New Size(100, 22), .TabIndex = 99}
        Me.OutputLbl3 = New Label() With {.Name = "OutputLbl3", .Location = New Point(326, 598), .Size = New Size(100, 20), .TabIndex = 100, .Text = "Output 3"}
        Me.OutTxBx3 = New TextBox() With {.Name = "OutTxBx3", .Location = New Point(8, 956), .Size = New Size(100, 22), .TabIndex = 101}
        Me.OutputLbl2 = New Label() With {.Name = "OutputLbl2", .Location = New Point(326, 568), .Size = New Size(100, 20), .TabIndex = 102, .Text = "Output 2"}
        Me.OutTxBx2 = New TextBox() With {.Name = "OutTxBx2", .Location = New Point(8, 930), .Size = New Size(100, 22), .TabIndex = 103}
        Me.OutputLbl1 = New Label() With {.Name = "OutputLbl1", .Location = New Point(326, 538), .Size = New Size(100, 20), .TabIndex = 104, .Text = "Output 1"}
        Me.OutTxBx1 = New TextBox() With {.Name = "OutTxBx1", .Location = New Point(8, 904), .Size = New Size(100, 22), .TabIndex = 105}
        Me.OutputLbl0 = New Label() With {.Name = "OutputLbl0", .Location = New Point(326, 508), .Size = New Size(100, 20), .TabIndex = 106, .Text = "Output 0"}
        Me.OutTxBx0 = New TextBox() With {.Name = "OutTxBx0", .Location = New Point(8, 878), .Size = New Size(100, 22), .TabIndex = 107}
        Me.InputLbl11 = New Label() With {.Name = "InputLbl11", .Location = New Point(114, 838), .Size = New Size(100, 20), .TabIndex = 108, .Text = "Input 11"}
        Me.InputTxBx11 = New TextBox() With {.Name = "InputTxBx11", .Location = New Point(220, 838), .Size = New Size(100, 22), .TabIndex = 109}
        Me.InputLbl10 = New Label() With {.Name = "InputLbl10", .Location = New Point(114, 808), .Size = New Size(100, 20), .TabIndex = 110, .Text = "Input 10"}
        Me.InputTxBx10 = New TextBox() With {.Name = "InputTxBx10", .Location = New Point(220, 808), .Size = New Size(100, 22), .TabIndex = 111}
        Me.InputLbl9 = New Label() With {.Name = "InputLbl9", .Location = New Point(114, 778), .Size = New Size(100, 20), .TabIndex = 112, .Text = "Input 9"}
        Me.InputTxBx9 = New TextBox() With {.Name = "InputTxBx9", .Location = New Point(220, 778), .Size = New Size(100, 22), .TabIndex = 113}
        Me.InputLbl8 = New Label() With {.Name = "InputLbl8", .Location = New Point(114, 748), .Size = New Size(100, 20), .TabIndex = 114, .Text = "Input 8"}
        Me.InputTxBx8 = New TextBox() With {.Name = "InputTxBx8", .Location = New Point(220, 748), .Size = New Size(100, 22), .TabIndex = 115}
        Me.InputLbl7 = New Label() With {.Name = "InputLbl7", .Location = New Point(114, 718), .Size = New Size(100, 20), .TabIndex = 116, .Text = "Input 7"}
        Me.InputTxBx7 = New TextBox() With {.Name = "InputTxBx7", .Location = New Point(220, 718), .Size = New Size(100, 22), .TabIndex = 117}
        Me.InputLbl6 = New Label() With {.Name = "InputLbl6", .Location = New Point(114, 688), .Size = New Size(100, 20), .TabIndex = 118, .Text = "Input 6"}
        Me.InputTxBx6 = New TextBox() With {.Name = "InputTxBx6", .Location = New Point(220, 688), .Size = New Size(100, 22), .TabIndex = 119}
        Me.InputLbl5 = New Label() With {.Name = "InputLbl5", .Location = New Point(114, 658), .Size = New Size(100, 20), .TabIndex = 120, .Text = "Input 5"}
        Me.InputTxBx5 = New TextBox() With {.Name = "InputTxBx5", .Location = New Point(220, 658), .Size = New Size(100, 22), .TabIndex = 121}
        Me.InputLbl4 = New Label() With {.Name = "InputLbl4", .Location = New Point(114, 628), .Size = New Size(100, 20), .TabIndex = 122, .Text = "Input 4"}
        Me.InputTxBx4 = New TextBox() With {.Name = "InputTxBx4", .Location = New Point(220, 628), .Size = New Size(100, 22), .TabIndex = 123}
        Me.InputLbl3 = New Label() With {.Name = "InputLbl3", .Location = New Point(114, 598), .Size = New Size(100, 20), .TabIndex = 124, .Text = "Input 3"}
        Me.InputTxBx3 = New TextBox() With {.Name = "InputTxBx3", .Location = New Point(220, 598), .Size = New Size(100, 22), .TabIndex = 125}
        Me.InputLbl2 = New Label() With {.Name = "InputLbl2", .Location = New Point(114, 568), .Size = New Size(100, 20), .TabIndex = 126, .Text = "Input 2"}
        Me.InputTxBx2 = New TextBox() With {.Name = "InputTxBx2", .Location = New Point(220, 568), .Size = New Size(100, 22), .TabIndex = 127}
        Me.InputLbl1 = New Label() With {.Name = "InputLbl1", .Location = New Point(114, 538), .Size = New Size(100, 20), .TabIndex = 128, .Text = "Input 1"}
        Me.InputTxBx1 = New TextBox() With {.Name = "InputTxBx1", .Location = New Point(220, 538), .Size = New Size(100, 22), .TabIndex = 129}
        Me.InputOffTxBx11 = New TextBox() With {.Name = "InputOffTxBx11", .Location = New Point(336, 1008), .Size = New Size(100, 22), .TabIndex = 130}
        Me.InputOffTxBx10 = New TextBox() With {.Name = "InputOffTxBx10", .Location = New Point(336, 982), .Size = New Size(100, 22), .TabIndex = 131}
        Me.InputOffTxBx9 = New TextBox() With {.Name = "InputOffTxBx9", .Location = New Point(336, 956), .Size = New Size(100, 22), .TabIndex = 132}
        Me.InputOffTxBx8 = New TextBox() With {.Name = "InputOffTxBx8", .Location = New Point(336, 930), .Size = New Size(100, 22), .TabIndex = 133}
        Me.InputOffTxBx7 = New TextBox() With {.Name = "InputOffTxBx7", .Location = New Point(336, 904), .Size = New Size(100, 22), .TabIndex = 134}
        Me.InputOffTxBx6 = New TextBox() With {.Name = "InputOffTxBx6", .Location = New Point(336, 878), .Size = New Size(100, 22), .TabIndex = 135}
        Me.InputOffTxBx5 = New TextBox() With {.Name = "InputOffTxBx5", .Location = New Point(114, 1008), .Size = New Size(100, 22), .TabIndex = 136}
        Me.InputOffTxBx4 = New TextBox() With {.Name = "InputOffTxBx4", .Location = New Point(114, 982), .Size = New Size(100, 22), .TabIndex = 137}
        Me.InputOffTxBx3 = New TextBox() With {.Name = "InputOffTxBx3", .Location = New Point(114, 956), .Size = New Size(100, 22), .TabIndex = 138}
        Me.InputOffTxBx2 = New TextBox() With {.Name = "InputOffTxBx2", .Location = New Point(114, 930), .Size = New Size(100, 22), .TabIndex = 139}
        Me.InputOffTxBx1 = New TextBox() With {.Name = "InputOffTxBx1", .Location = New Point(114, 904), .Size = New Size(100, 22), .TabIndex = 140}
        Me.InputOffTxBx0 = New TextBox() With {.Name = "InputOffTxBx0", .Location = New Point(114, 878), .Size = New Size(100, 22), .TabIndex = 141}
        Me.Label3 = New Label() With {.Name = "Label3", .Location = New Point(220, 82), .Size = New Size(100, 20), .TabIndex = 142, .Text = ""}
        Me.Label4 = New Label() With {.Name = "Label4", .Location = New Point(326, 82), .Size = New Size(100, 20), .TabIndex = 143, .Text = ""}
        Me.Label2 = New Label() With {.Name = "Label2", .Location = New Point(8, 108), .Size = New Size(100, 20), .TabIndex = 144, .Text = ""}
        Me.Label1 = New Label() With {.Name = "Label1", .Location = New Point(114, 108), .Size = New Size(100, 20), .TabIndex = 145, .Text = ""}
        Me.OutOffTxBx7 = New TextBox() With {.Name = "OutOffTxBx7", .Location = New Point(8, 348), .Size = New Size(100, 22), .TabIndex = 146}
        Me.SuspendLayout()
        Me.D4TGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.OutOffTxBx6, Me.OutOffTxBx5, Me.OutOffTxBx4, Me.OutOffTxBx3, Me.OutOffTxBx2, Me.OutOffTxBx1, Me.OutOffTxBx0, Me.IOOffColorBtn, Me.Label5, Me.IOOnColorBtn, Me.SPLabel1, Me.InOffColorBtn11, Me.InOffColorBtn10, Me.InOffColorBtn9, Me.InOffColorBtn8, Me.InOffColorBtn7, Me.InOffColorBtn6, Me.InOffColorBtn5, Me.InOffColorBtn4, Me.InOffColorBtn3, Me.InOffColorBtn2, Me.InOffColorBtn1, Me.InOffColorBtn0, Me.OutOnColorBtn7, Me.OutOnColorBtn6, Me.OutOnColorBtn5, Me.OutOnColorBtn4, Me.OutOnColorBtn3, Me.OutOnColorBtn2, Me.OutOnColorBtn1, Me.OutOnColorBtn0, Me.OutOffColorBtn7, Me.OutOffColorBtn6, Me.OutOffColorBtn5, Me.OutOffColorBtn4, Me.OutOffColorBtn3, Me.OutOffColorBtn2, Me.OutOffColorBtn1, Me.OutOffColorBtn0, Me.InOnColorBtn11, Me.InOnColorBtn10, Me.InOnColorBtn9, Me.InOnColorBtn8, Me.InOnColorBtn7, Me.InOnColorBtn6, Me.InOnColorBtn5, Me.InOnColorBtn4, Me.InOnColorBtn3, Me.InOnColorBtn2, Me.InOnColorBtn1, Me.InOnColorBtn0, Me.Label10, Me.Label9, Me.Label8, Me.Label7, Me.InputLbl0, Me.InputTxBx0, Me.OutputLbl, Me.Inputlbl, Me.OutputLbl7, Me.OutTxBx7, Me.OutputLbl6, Me.OutTxBx6, Me.OutputLbl5, Me.OutTxBx5, Me.OutputLbl4, Me.OutTxBx4, Me.OutputLbl3, Me.OutTxBx3, Me.OutputLbl2, Me.OutTxBx2, Me.OutputLbl1, Me.OutTxBx1, Me.OutputLbl0, Me.OutTxBx0, Me.InputLbl11, Me.InputTxBx11, Me.InputLbl10, Me.InputTxBx10, Me.InputLbl9, Me.InputTxBx9, Me.InputLbl8, Me.InputTxBx8, Me.InputLbl7, Me.InputTxBx7, Me.InputLbl6, Me.InputTxBx6, Me.InputLbl5, Me.InputTxBx5, Me.InputLbl4, Me.InputTxBx4, Me.InputLbl3, Me.InputTxBx3, Me.InputLbl2, Me.InputTxBx2, Me.InputLbl1, Me.InputTxBx1, Me.InputOffTxBx11, Me.InputOffTxBx10, Me.InputOffTxBx9, Me.InputOffTxBx8, Me.InputOffTxBx7, Me.InputOffTxBx6, Me.InputOffTxBx5, Me.InputOffTxBx4, Me.InputOffTxBx3, Me.InputOffTxBx2, Me.InputOffTxBx1, Me.InputOffTxBx0, Me.Label3, Me.Label4, Me.Label2, Me.Label1, Me.OutOffTxBx7})
        Me.TempGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.PMCkBx, Me.SettingsCkBx, Me.PLCCkBx, Me.VibeCkBx, Me.D4TCkBx, Me.F4CkBx, Me.F4TCkBx})
        Me.VibeGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.MacAddrTxBx, Me.MacLbl1, Me.MacAddrTxBx4, Me.MacLbl4, Me.VibeCkBx4, Me.MacAddrTxBx3, Me.MacLbl3, Me.VibeCkBx3, Me.MacAddrTxBx2, Me.MacLbl2, Me.VibeCkBx2})
        Me.EventOutGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventOutFileTxBx, Me.Label11, Me.Event914CkBx, Me.VarNumCmBx, Me.VariableLbl})
        Me.PLCGrpBx.Controls.AddRange(New System.Windows.Forms.Control() {Me.NetworkTxBx, Me.NetworkLbl, Me.IPTxBx, Me.IPLbl})
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.EventOutGrpBx, Me.TempGrpBx, Me.VibeGrpBx, Me.PLCGrpBx, Me.D4TGrpBx, Me.ExitButton})
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(972, 1390)
        Me.Name = "SystemSetup"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = "System Setup"
        Me.ResumeLayout(False)
    End Sub
End Class
