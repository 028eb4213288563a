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
        Me.OutOffTxBx6 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx5 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx4 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx3 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx2 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx1 = New System.Windows.Forms.TextBox()
        Me.OutOffTxBx0 = New System.Windows.Forms.TextBox()
        Me.PMCkBx = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.IOOffColorBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.IOOnColorBtn = New System.Windows.Forms.Button()
        Me.SPLabel1 = New System.Windows.Forms.Label()
        Me.MacAddrTxBx = New System.Windows.Forms.TextBox()
        Me.MacLbl1 = New System.Windows.Forms.Label()
        Me.InOffColorBtn11 = New System.Windows.Forms.Button()
        Me.InOffColorBtn10 = New System.Windows.Forms.Button()
        Me.InOffColorBtn9 = New System.Windows.Forms.Button()
        Me.InOffColorBtn8 = New System.Windows.Forms.Button()
        Me.InOffColorBtn7 = New System.Windows.Forms.Button()
        Me.InOffColorBtn6 = New System.Windows.Forms.Button()
        Me.InOffColorBtn5 = New System.Windows.Forms.Button()
        Me.InOffColorBtn4 = New System.Windows.Forms.Button()
        Me.InOffColorBtn3 = New System.Windows.Forms.Button()
        Me.InOffColorBtn2 = New System.Windows.Forms.Button()
        Me.InOffColorBtn1 = New System.Windows.Forms.Button()
        Me.InOffColorBtn0 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn7 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn6 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn5 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn4 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn3 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn2 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn1 = New System.Windows.Forms.Button()
        Me.OutOnColorBtn0 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn7 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn6 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn5 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn4 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn3 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn2 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn1 = New System.Windows.Forms.Button()
        Me.OutOffColorBtn0 = New System.Windows.Forms.Button()
        Me.InOnColorBtn11 = New System.Windows.Forms.Button()
        Me.InOnColorBtn10 = New System.Windows.Forms.Button()
        Me.InOnColorBtn9 = New System.Windows.Forms.Button()
        Me.InOnColorBtn8 = New System.Windows.Forms.Button()
        Me.InOnColorBtn7 = New System.Windows.Forms.Button()
        Me.InOnColorBtn6 = New System.Windows.Forms.Button()
        Me.InOnColorBtn5 = New System.Windows.Forms.Button()
        Me.InOnColorBtn4 = New System.Windows.Forms.Button()
        Me.InOnColorBtn3 = New System.Windows.Forms.Button()
        Me.InOnColorBtn2 = New System.Windows.Forms.Button()
        Me.InOnColorBtn1 = New System.Windows.Forms.Button()
        Me.InOnColorBtn0 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.EventOutGrpBx = New System.Windows.Forms.GroupBox()
        Me.EventOutFileTxBx = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Event914CkBx = New System.Windows.Forms.CheckBox()
        Me.VarNumCmBx = New System.Windows.Forms.ComboBox()
        Me.VariableLbl = New System.Windows.Forms.Label()
        Me.SettingsCkBx = New System.Windows.Forms.CheckBox()
        Me.MacAddrTxBx4 = New System.Windows.Forms.TextBox()
        Me.MacLbl4 = New System.Windows.Forms.Label()
        Me.VibeCkBx4 = New System.Windows.Forms.CheckBox()
        Me.MacAddrTxBx3 = New System.Windows.Forms.TextBox()
        Me.MacLbl3 = New System.Windows.Forms.Label()
        Me.VibeCkBx3 = New System.Windows.Forms.CheckBox()
        Me.MacAddrTxBx2 = New System.Windows.Forms.TextBox()
        Me.MacLbl2 = New System.Windows.Forms.Label()
        Me.VibeCkBx2 = New System.Windows.Forms.CheckBox()
        Me.PLCCkBx = New System.Windows.Forms.CheckBox()
        Me.VibeCkBx = New System.Windows.Forms.CheckBox()
        Me.D4TCkBx = New System.Windows.Forms.CheckBox()
        Me.F4CkBx = New System.Windows.Forms.CheckBox()
        Me.F4TCkBx = New System.Windows.Forms.CheckBox()
        Me.TempGrpBx = New System.Windows.Forms.GroupBox()
        Me.VibeGrpBx = New System.Windows.Forms.GroupBox()
        Me.PLCGrpBx = New System.Windows.Forms.GroupBox()
        Me.NetworkTxBx = New System.Windows.Forms.TextBox()
        Me.NetworkLbl = New System.Windows.Forms.Label()
        Me.IPTxBx = New System.Windows.Forms.TextBox()
        Me.IPLbl = New System.Windows.Forms.Label()
        Me.D4TGrpBx = New System.Windows.Forms.GroupBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.InputLbl0 = New System.Windows.Forms.Label()
        Me.InputTxBx0 = New System.Windows.Forms.TextBox()
        Me.OutputLbl = New System.Windows.Forms.Label()
        Me.Inputlbl = New System.Windows.Forms.Label()
        Me.OutputLbl7 = New System.Windows.Forms.Label()
        Me.OutTxBx7 = New System.Windows.Forms.TextBox()
        Me.OutputLbl6 = New System.Windows.Forms.Label()
        Me.OutTxBx6 = New System.Windows.Forms.TextBox()
        Me.OutputLbl5 = New System.Windows.Forms.Label()
        Me.OutTxBx5 = New System.Windows.Forms.TextBox()
        Me.OutputLbl4 = New System.Windows.Forms.Label()
        Me.OutTxBx4 = New System.Windows.Forms.TextBox()
        Me.OutputLbl3 = New System.Windows.Forms.Label()
        Me.OutTxBx3 = New System.Windows.Forms.TextBox()
        Me.OutputLbl2 = New System.Windows.Forms.Label()
        Me.OutTxBx2 = New System.Windows.Forms.TextBox()
        Me.OutputLbl1 = New System.Windows.Forms.Label()
        Me.OutTxBx1 = New System.Windows.Forms.TextBox()
        Me.OutputLbl0 = New System.Windows.Forms.Label()
        Me.OutTxBx0 = New System.Windows.Forms.TextBox()
        Me.InputLbl11 = New System.Windows.Forms.Label()
        Me.InputTxBx11 = New System.Windows.Forms.TextBox()
        Me.InputLbl10 = New System.Windows.Forms.Label()
        Me.InputTxBx10 = New System.Windows.Forms.TextBox()
        Me.InputLbl9 = New System.Windows.Forms.Label()
        Me.InputTxBx9 = New System.Windows.Forms.TextBox()
        Me.InputLbl8 = New System.Windows.Forms.Label()
        Me.InputTxBx8 = New System.Windows.Forms.TextBox()
        Me.InputLbl7 = New System.Windows.Forms.Label()
        Me.InputTxBx7 = New System.Windows.Forms.TextBox()
        Me.InputLbl6 = New System.Windows.Forms.Label()
        Me.InputTxBx6 = New System.Windows.Forms.TextBox()
        Me.InputLbl5 = New System.Windows.Forms.Label()
        Me.InputTxBx5 = New System.Windows.Forms.TextBox()
        Me.InputLbl4 = New System.Windows.Forms.Label()
        Me.InputTxBx4 = New System.Windows.Forms.TextBox()
        Me.InputLbl3 = New System.Windows.Forms.Label()
        Me.InputTxBx3 = New System.Windows.Forms.TextBox()
        Me.InputLbl2 = New System.Windows.Forms.Label()
        Me.InputTxBx2 = New System.Windows.Forms.TextBox()
        Me.InputLbl1 = New System.Windows.Forms.Label()
        Me.InputTxBx1 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx11 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx10 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx9 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx8 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx7 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx6 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx5 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx4 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx3 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx2 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx1 = New System.Windows.Forms.TextBox()
        Me.InputOffTxBx0 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OutOffTxBx7 = New System.Windows.Forms.TextBox()
        Me.EventOutGrpBx.SuspendLayout()
        Me.TempGrpBx.SuspendLayout()
        Me.VibeGrpBx.SuspendLayout()
        Me.PLCGrpBx.SuspendLayout()
        Me.D4TGrpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'OutOffTxBx6
        '
        Me.OutOffTxBx6.Location = New System.Drawing.Point(8, 318)
        Me.OutOffTxBx6.Name = "OutOffTxBx6"
        Me.OutOffTxBx6.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx6.TabIndex = 0
        '
        'OutOffTxBx5
        '
        Me.OutOffTxBx5.Location = New System.Drawing.Point(8, 288)
        Me.OutOffTxBx5.Name = "OutOffTxBx5"
        Me.OutOffTxBx5.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx5.TabIndex = 1
        '
        'OutOffTxBx4
        '
        Me.OutOffTxBx4.Location = New System.Drawing.Point(8, 258)
        Me.OutOffTxBx4.Name = "OutOffTxBx4"
        Me.OutOffTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx4.TabIndex = 2
        '
        'OutOffTxBx3
        '
        Me.OutOffTxBx3.Location = New System.Drawing.Point(8, 228)
        Me.OutOffTxBx3.Name = "OutOffTxBx3"
        Me.OutOffTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx3.TabIndex = 3
        '
        'OutOffTxBx2
        '
        Me.OutOffTxBx2.Location = New System.Drawing.Point(8, 198)
        Me.OutOffTxBx2.Name = "OutOffTxBx2"
        Me.OutOffTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx2.TabIndex = 4
        '
        'OutOffTxBx1
        '
        Me.OutOffTxBx1.Location = New System.Drawing.Point(8, 168)
        Me.OutOffTxBx1.Name = "OutOffTxBx1"
        Me.OutOffTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx1.TabIndex = 5
        '
        'OutOffTxBx0
        '
        Me.OutOffTxBx0.Location = New System.Drawing.Point(8, 138)
        Me.OutOffTxBx0.Name = "OutOffTxBx0"
        Me.OutOffTxBx0.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx0.TabIndex = 6
        '
        'PMCkBx
        '
        Me.PMCkBx.Location = New System.Drawing.Point(8, 24)
        Me.PMCkBx.Name = "PMCkBx"
        Me.PMCkBx.Size = New System.Drawing.Size(110, 22)
        Me.PMCkBx.TabIndex = 7
        Me.PMCkBx.Text = "PM"
        '
        'IOOffColorBtn
        '
        Me.IOOffColorBtn.Location = New System.Drawing.Point(8, 24)
        Me.IOOffColorBtn.Name = "IOOffColorBtn"
        Me.IOOffColorBtn.Size = New System.Drawing.Size(100, 26)
        Me.IOOffColorBtn.TabIndex = 8
        Me.IOOffColorBtn.Text = "IOOff Color"
        Me.IOOffColorBtn.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(114, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = ""
        '
        'IOOnColorBtn
        '
        Me.IOOnColorBtn.Location = New System.Drawing.Point(220, 24)
        Me.IOOnColorBtn.Name = "IOOnColorBtn"
        Me.IOOnColorBtn.Size = New System.Drawing.Size(100, 26)
        Me.IOOnColorBtn.TabIndex = 10
        Me.IOOnColorBtn.Text = "IOOn Color"
        Me.IOOnColorBtn.UseVisualStyleBackColor = True
        '
        'SPLabel1
        '
        Me.SPLabel1.Location = New System.Drawing.Point(326, 24)
        Me.SPLabel1.Name = "SPLabel1"
        Me.SPLabel1.Size = New System.Drawing.Size(100, 20)
        Me.SPLabel1.TabIndex = 11
        Me.SPLabel1.Text = "SP 1"
        '
        'MacAddrTxBx
        '
        Me.MacAddrTxBx.Location = New System.Drawing.Point(8, 24)
        Me.MacAddrTxBx.Name = "MacAddrTxBx"
        Me.MacAddrTxBx.Size = New System.Drawing.Size(100, 22)
        Me.MacAddrTxBx.TabIndex = 12
        '
        'MacLbl1
        '
        Me.MacLbl1.Location = New System.Drawing.Point(8, 56)
        Me.MacLbl1.Name = "MacLbl1"
        Me.MacLbl1.Size = New System.Drawing.Size(100, 20)
        Me.MacLbl1.TabIndex = 13
        Me.MacLbl1.Text = "Mac 1"
        '
        'InOffColorBtn11
        '
        Me.InOffColorBtn11.Location = New System.Drawing.Point(114, 468)
        Me.InOffColorBtn11.Name = "InOffColorBtn11"
        Me.InOffColorBtn11.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn11.TabIndex = 14
        Me.InOffColorBtn11.Text = "In Off Color 11"
        Me.InOffColorBtn11.UseVisualStyleBackColor = True
        '
        'InOffColorBtn10
        '
        Me.InOffColorBtn10.Location = New System.Drawing.Point(114, 438)
        Me.InOffColorBtn10.Name = "InOffColorBtn10"
        Me.InOffColorBtn10.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn10.TabIndex = 15
        Me.InOffColorBtn10.Text = "In Off Color 10"
        Me.InOffColorBtn10.UseVisualStyleBackColor = True
        '
        'InOffColorBtn9
        '
        Me.InOffColorBtn9.Location = New System.Drawing.Point(114, 408)
        Me.InOffColorBtn9.Name = "InOffColorBtn9"
        Me.InOffColorBtn9.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn9.TabIndex = 16
        Me.InOffColorBtn9.Text = "In Off Color 9"
        Me.InOffColorBtn9.UseVisualStyleBackColor = True
        '
        'InOffColorBtn8
        '
        Me.InOffColorBtn8.Location = New System.Drawing.Point(114, 378)
        Me.InOffColorBtn8.Name = "InOffColorBtn8"
        Me.InOffColorBtn8.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn8.TabIndex = 17
        Me.InOffColorBtn8.Text = "In Off Color 8"
        Me.InOffColorBtn8.UseVisualStyleBackColor = True
        '
        'InOffColorBtn7
        '
        Me.InOffColorBtn7.Location = New System.Drawing.Point(114, 348)
        Me.InOffColorBtn7.Name = "InOffColorBtn7"
        Me.InOffColorBtn7.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn7.TabIndex = 18
        Me.InOffColorBtn7.Text = "In Off Color 7"
        Me.InOffColorBtn7.UseVisualStyleBackColor = True
        '
        'InOffColorBtn6
        '
        Me.InOffColorBtn6.Location = New System.Drawing.Point(114, 318)
        Me.InOffColorBtn6.Name = "InOffColorBtn6"
        Me.InOffColorBtn6.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn6.TabIndex = 19
        Me.InOffColorBtn6.Text = "In Off Color 6"
        Me.InOffColorBtn6.UseVisualStyleBackColor = True
        '
        'InOffColorBtn5
        '
        Me.InOffColorBtn5.Location = New System.Drawing.Point(114, 288)
        Me.InOffColorBtn5.Name = "InOffColorBtn5"
        Me.InOffColorBtn5.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn5.TabIndex = 20
        Me.InOffColorBtn5.Text = "In Off Color 5"
        Me.InOffColorBtn5.UseVisualStyleBackColor = True
        '
        'InOffColorBtn4
        '
        Me.InOffColorBtn4.Location = New System.Drawing.Point(114, 258)
        Me.InOffColorBtn4.Name = "InOffColorBtn4"
        Me.InOffColorBtn4.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn4.TabIndex = 21
        Me.InOffColorBtn4.Text = "In Off Color 4"
        Me.InOffColorBtn4.UseVisualStyleBackColor = True
        '
        'InOffColorBtn3
        '
        Me.InOffColorBtn3.Location = New System.Drawing.Point(114, 228)
        Me.InOffColorBtn3.Name = "InOffColorBtn3"
        Me.InOffColorBtn3.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn3.TabIndex = 22
        Me.InOffColorBtn3.Text = "In Off Color 3"
        Me.InOffColorBtn3.UseVisualStyleBackColor = True
        '
        'InOffColorBtn2
        '
        Me.InOffColorBtn2.Location = New System.Drawing.Point(114, 198)
        Me.InOffColorBtn2.Name = "InOffColorBtn2"
        Me.InOffColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn2.TabIndex = 23
        Me.InOffColorBtn2.Text = "In Off Color 2"
        Me.InOffColorBtn2.UseVisualStyleBackColor = True
        '
        'InOffColorBtn1
        '
        Me.InOffColorBtn1.Location = New System.Drawing.Point(114, 168)
        Me.InOffColorBtn1.Name = "InOffColorBtn1"
        Me.InOffColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn1.TabIndex = 24
        Me.InOffColorBtn1.Text = "In Off Color 1"
        Me.InOffColorBtn1.UseVisualStyleBackColor = True
        '
        'InOffColorBtn0
        '
        Me.InOffColorBtn0.Location = New System.Drawing.Point(114, 138)
        Me.InOffColorBtn0.Name = "InOffColorBtn0"
        Me.InOffColorBtn0.Size = New System.Drawing.Size(100, 26)
        Me.InOffColorBtn0.TabIndex = 25
        Me.InOffColorBtn0.Text = "In Off Color 0"
        Me.InOffColorBtn0.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn7
        '
        Me.OutOnColorBtn7.Location = New System.Drawing.Point(220, 348)
        Me.OutOnColorBtn7.Name = "OutOnColorBtn7"
        Me.OutOnColorBtn7.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn7.TabIndex = 26
        Me.OutOnColorBtn7.Text = "Out On Color 7"
        Me.OutOnColorBtn7.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn6
        '
        Me.OutOnColorBtn6.Location = New System.Drawing.Point(220, 318)
        Me.OutOnColorBtn6.Name = "OutOnColorBtn6"
        Me.OutOnColorBtn6.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn6.TabIndex = 27
        Me.OutOnColorBtn6.Text = "Out On Color 6"
        Me.OutOnColorBtn6.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn5
        '
        Me.OutOnColorBtn5.Location = New System.Drawing.Point(220, 288)
        Me.OutOnColorBtn5.Name = "OutOnColorBtn5"
        Me.OutOnColorBtn5.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn5.TabIndex = 28
        Me.OutOnColorBtn5.Text = "Out On Color 5"
        Me.OutOnColorBtn5.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn4
        '
        Me.OutOnColorBtn4.Location = New System.Drawing.Point(220, 258)
        Me.OutOnColorBtn4.Name = "OutOnColorBtn4"
        Me.OutOnColorBtn4.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn4.TabIndex = 29
        Me.OutOnColorBtn4.Text = "Out On Color 4"
        Me.OutOnColorBtn4.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn3
        '
        Me.OutOnColorBtn3.Location = New System.Drawing.Point(220, 228)
        Me.OutOnColorBtn3.Name = "OutOnColorBtn3"
        Me.OutOnColorBtn3.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn3.TabIndex = 30
        Me.OutOnColorBtn3.Text = "Out On Color 3"
        Me.OutOnColorBtn3.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn2
        '
        Me.OutOnColorBtn2.Location = New System.Drawing.Point(220, 198)
        Me.OutOnColorBtn2.Name = "OutOnColorBtn2"
        Me.OutOnColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn2.TabIndex = 31
        Me.OutOnColorBtn2.Text = "Out On Color 2"
        Me.OutOnColorBtn2.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn1
        '
        Me.OutOnColorBtn1.Location = New System.Drawing.Point(220, 168)
        Me.OutOnColorBtn1.Name = "OutOnColorBtn1"
        Me.OutOnColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn1.TabIndex = 32
        Me.OutOnColorBtn1.Text = "Out On Color 1"
        Me.OutOnColorBtn1.UseVisualStyleBackColor = True
        '
        'OutOnColorBtn0
        '
        Me.OutOnColorBtn0.Location = New System.Drawing.Point(220, 138)
        Me.OutOnColorBtn0.Name = "OutOnColorBtn0"
        Me.OutOnColorBtn0.Size = New System.Drawing.Size(100, 26)
        Me.OutOnColorBtn0.TabIndex = 33
        Me.OutOnColorBtn0.Text = "Out On Color 0"
        Me.OutOnColorBtn0.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn7
        '
        Me.OutOffColorBtn7.Location = New System.Drawing.Point(326, 348)
        Me.OutOffColorBtn7.Name = "OutOffColorBtn7"
        Me.OutOffColorBtn7.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn7.TabIndex = 34
        Me.OutOffColorBtn7.Text = "Out Off Color 7"
        Me.OutOffColorBtn7.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn6
        '
        Me.OutOffColorBtn6.Location = New System.Drawing.Point(326, 318)
        Me.OutOffColorBtn6.Name = "OutOffColorBtn6"
        Me.OutOffColorBtn6.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn6.TabIndex = 35
        Me.OutOffColorBtn6.Text = "Out Off Color 6"
        Me.OutOffColorBtn6.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn5
        '
        Me.OutOffColorBtn5.Location = New System.Drawing.Point(326, 288)
        Me.OutOffColorBtn5.Name = "OutOffColorBtn5"
        Me.OutOffColorBtn5.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn5.TabIndex = 36
        Me.OutOffColorBtn5.Text = "Out Off Color 5"
        Me.OutOffColorBtn5.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn4
        '
        Me.OutOffColorBtn4.Location = New System.Drawing.Point(326, 258)
        Me.OutOffColorBtn4.Name = "OutOffColorBtn4"
        Me.OutOffColorBtn4.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn4.TabIndex = 37
        Me.OutOffColorBtn4.Text = "Out Off Color 4"
        Me.OutOffColorBtn4.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn3
        '
        Me.OutOffColorBtn3.Location = New System.Drawing.Point(326, 228)
        Me.OutOffColorBtn3.Name = "OutOffColorBtn3"
        Me.OutOffColorBtn3.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn3.TabIndex = 38
        Me.OutOffColorBtn3.Text = "Out Off Color 3"
        Me.OutOffColorBtn3.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn2
        '
        Me.OutOffColorBtn2.Location = New System.Drawing.Point(326, 198)
        Me.OutOffColorBtn2.Name = "OutOffColorBtn2"
        Me.OutOffColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn2.TabIndex = 39
        Me.OutOffColorBtn2.Text = "Out Off Color 2"
        Me.OutOffColorBtn2.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn1
        '
        Me.OutOffColorBtn1.Location = New System.Drawing.Point(326, 168)
        Me.OutOffColorBtn1.Name = "OutOffColorBtn1"
        Me.OutOffColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn1.TabIndex = 40
        Me.OutOffColorBtn1.Text = "Out Off Color 1"
        Me.OutOffColorBtn1.UseVisualStyleBackColor = True
        '
        'OutOffColorBtn0
        '
        Me.OutOffColorBtn0.Location = New System.Drawing.Point(326, 138)
        Me.OutOffColorBtn0.Name = "OutOffColorBtn0"
        Me.OutOffColorBtn0.Size = New System.Drawing.Size(100, 26)
        Me.OutOffColorBtn0.TabIndex = 41
        Me.OutOffColorBtn0.Text = "Out Off Color 0"
        Me.OutOffColorBtn0.UseVisualStyleBackColor = True
        '
        'InOnColorBtn11
        '
        Me.InOnColorBtn11.Location = New System.Drawing.Point(8, 838)
        Me.InOnColorBtn11.Name = "InOnColorBtn11"
        Me.InOnColorBtn11.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn11.TabIndex = 42
        Me.InOnColorBtn11.Text = "In On Color 11"
        Me.InOnColorBtn11.UseVisualStyleBackColor = True
        '
        'InOnColorBtn10
        '
        Me.InOnColorBtn10.Location = New System.Drawing.Point(8, 808)
        Me.InOnColorBtn10.Name = "InOnColorBtn10"
        Me.InOnColorBtn10.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn10.TabIndex = 43
        Me.InOnColorBtn10.Text = "In On Color 10"
        Me.InOnColorBtn10.UseVisualStyleBackColor = True
        '
        'InOnColorBtn9
        '
        Me.InOnColorBtn9.Location = New System.Drawing.Point(8, 778)
        Me.InOnColorBtn9.Name = "InOnColorBtn9"
        Me.InOnColorBtn9.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn9.TabIndex = 44
        Me.InOnColorBtn9.Text = "In On Color 9"
        Me.InOnColorBtn9.UseVisualStyleBackColor = True
        '
        'InOnColorBtn8
        '
        Me.InOnColorBtn8.Location = New System.Drawing.Point(8, 748)
        Me.InOnColorBtn8.Name = "InOnColorBtn8"
        Me.InOnColorBtn8.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn8.TabIndex = 45
        Me.InOnColorBtn8.Text = "In On Color 8"
        Me.InOnColorBtn8.UseVisualStyleBackColor = True
        '
        'InOnColorBtn7
        '
        Me.InOnColorBtn7.Location = New System.Drawing.Point(8, 718)
        Me.InOnColorBtn7.Name = "InOnColorBtn7"
        Me.InOnColorBtn7.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn7.TabIndex = 46
        Me.InOnColorBtn7.Text = "In On Color 7"
        Me.InOnColorBtn7.UseVisualStyleBackColor = True
        '
        'InOnColorBtn6
        '
        Me.InOnColorBtn6.Location = New System.Drawing.Point(8, 688)
        Me.InOnColorBtn6.Name = "InOnColorBtn6"
        Me.InOnColorBtn6.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn6.TabIndex = 47
        Me.InOnColorBtn6.Text = "In On Color 6"
        Me.InOnColorBtn6.UseVisualStyleBackColor = True
        '
        'InOnColorBtn5
        '
        Me.InOnColorBtn5.Location = New System.Drawing.Point(8, 658)
        Me.InOnColorBtn5.Name = "InOnColorBtn5"
        Me.InOnColorBtn5.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn5.TabIndex = 48
        Me.InOnColorBtn5.Text = "In On Color 5"
        Me.InOnColorBtn5.UseVisualStyleBackColor = True
        '
        'InOnColorBtn4
        '
        Me.InOnColorBtn4.Location = New System.Drawing.Point(8, 628)
        Me.InOnColorBtn4.Name = "InOnColorBtn4"
        Me.InOnColorBtn4.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn4.TabIndex = 49
        Me.InOnColorBtn4.Text = "In On Color 4"
        Me.InOnColorBtn4.UseVisualStyleBackColor = True
        '
        'InOnColorBtn3
        '
        Me.InOnColorBtn3.Location = New System.Drawing.Point(8, 598)
        Me.InOnColorBtn3.Name = "InOnColorBtn3"
        Me.InOnColorBtn3.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn3.TabIndex = 50
        Me.InOnColorBtn3.Text = "In On Color 3"
        Me.InOnColorBtn3.UseVisualStyleBackColor = True
        '
        'InOnColorBtn2
        '
        Me.InOnColorBtn2.Location = New System.Drawing.Point(8, 568)
        Me.InOnColorBtn2.Name = "InOnColorBtn2"
        Me.InOnColorBtn2.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn2.TabIndex = 51
        Me.InOnColorBtn2.Text = "In On Color 2"
        Me.InOnColorBtn2.UseVisualStyleBackColor = True
        '
        'InOnColorBtn1
        '
        Me.InOnColorBtn1.Location = New System.Drawing.Point(8, 538)
        Me.InOnColorBtn1.Name = "InOnColorBtn1"
        Me.InOnColorBtn1.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn1.TabIndex = 52
        Me.InOnColorBtn1.Text = "In On Color 1"
        Me.InOnColorBtn1.UseVisualStyleBackColor = True
        '
        'InOnColorBtn0
        '
        Me.InOnColorBtn0.Location = New System.Drawing.Point(8, 508)
        Me.InOnColorBtn0.Name = "InOnColorBtn0"
        Me.InOnColorBtn0.Size = New System.Drawing.Size(100, 26)
        Me.InOnColorBtn0.TabIndex = 53
        Me.InOnColorBtn0.Text = "In On Color 0"
        Me.InOnColorBtn0.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(114, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(220, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = ""
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(326, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = ""
        '
        'EventOutGrpBx
        '
        Me.EventOutGrpBx.Controls.Add(Me.EventOutFileTxBx)
        Me.EventOutGrpBx.Controls.Add(Me.Label11)
        Me.EventOutGrpBx.Controls.Add(Me.Event914CkBx)
        Me.EventOutGrpBx.Controls.Add(Me.VarNumCmBx)
        Me.EventOutGrpBx.Controls.Add(Me.VariableLbl)
        Me.EventOutGrpBx.Location = New System.Drawing.Point(8, 44)
        Me.EventOutGrpBx.Name = "EventOutGrpBx"
        Me.EventOutGrpBx.Size = New System.Drawing.Size(460, 90)
        Me.EventOutGrpBx.TabIndex = 58
        Me.EventOutGrpBx.Text = "Event Out"
        '
        'EventOutFileTxBx
        '
        Me.EventOutFileTxBx.Location = New System.Drawing.Point(8, 24)
        Me.EventOutFileTxBx.Name = "EventOutFileTxBx"
        Me.EventOutFileTxBx.Size = New System.Drawing.Size(100, 22)
        Me.EventOutFileTxBx.TabIndex = 59
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(114, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = ""
        '
        'Event914CkBx
        '
        Me.Event914CkBx.Location = New System.Drawing.Point(220, 24)
        Me.Event914CkBx.Name = "Event914CkBx"
        Me.Event914CkBx.Size = New System.Drawing.Size(110, 22)
        Me.Event914CkBx.TabIndex = 61
        Me.Event914CkBx.Text = "Event 914"
        '
        'VarNumCmBx
        '
        Me.VarNumCmBx.Location = New System.Drawing.Point(336, 24)
        Me.VarNumCmBx.Name = "VarNumCmBx"
        Me.VarNumCmBx.Size = New System.Drawing.Size(110, 24)
        Me.VarNumCmBx.TabIndex = 62
        '
        'VariableLbl
        '
        Me.VariableLbl.Location = New System.Drawing.Point(8, 54)
        Me.VariableLbl.Name = "VariableLbl"
        Me.VariableLbl.Size = New System.Drawing.Size(100, 20)
        Me.VariableLbl.TabIndex = 63
        Me.VariableLbl.Text = "Variable"
        '
        'SettingsCkBx
        '
        Me.SettingsCkBx.Location = New System.Drawing.Point(124, 24)
        Me.SettingsCkBx.Name = "SettingsCkBx"
        Me.SettingsCkBx.Size = New System.Drawing.Size(110, 22)
        Me.SettingsCkBx.TabIndex = 64
        Me.SettingsCkBx.Text = "Settings"
        '
        'MacAddrTxBx4
        '
        Me.MacAddrTxBx4.Location = New System.Drawing.Point(114, 134)
        Me.MacAddrTxBx4.Name = "MacAddrTxBx4"
        Me.MacAddrTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.MacAddrTxBx4.TabIndex = 65
        '
        'MacLbl4
        '
        Me.MacLbl4.Location = New System.Drawing.Point(8, 134)
        Me.MacLbl4.Name = "MacLbl4"
        Me.MacLbl4.Size = New System.Drawing.Size(100, 20)
        Me.MacLbl4.TabIndex = 66
        Me.MacLbl4.Text = "Mac 4"
        '
        'VibeCkBx4
        '
        Me.VibeCkBx4.Location = New System.Drawing.Point(220, 134)
        Me.VibeCkBx4.Name = "VibeCkBx4"
        Me.VibeCkBx4.Size = New System.Drawing.Size(110, 22)
        Me.VibeCkBx4.TabIndex = 67
        Me.VibeCkBx4.Text = "Vibe 4"
        '
        'MacAddrTxBx3
        '
        Me.MacAddrTxBx3.Location = New System.Drawing.Point(114, 108)
        Me.MacAddrTxBx3.Name = "MacAddrTxBx3"
        Me.MacAddrTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.MacAddrTxBx3.TabIndex = 68
        '
        'MacLbl3
        '
        Me.MacLbl3.Location = New System.Drawing.Point(8, 108)
        Me.MacLbl3.Name = "MacLbl3"
        Me.MacLbl3.Size = New System.Drawing.Size(100, 20)
        Me.MacLbl3.TabIndex = 69
        Me.MacLbl3.Text = "Mac 3"
        '
        'VibeCkBx3
        '
        Me.VibeCkBx3.Location = New System.Drawing.Point(220, 108)
        Me.VibeCkBx3.Name = "VibeCkBx3"
        Me.VibeCkBx3.Size = New System.Drawing.Size(110, 22)
        Me.VibeCkBx3.TabIndex = 70
        Me.VibeCkBx3.Text = "Vibe 3"
        '
        'MacAddrTxBx2
        '
        Me.MacAddrTxBx2.Location = New System.Drawing.Point(114, 82)
        Me.MacAddrTxBx2.Name = "MacAddrTxBx2"
        Me.MacAddrTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.MacAddrTxBx2.TabIndex = 71
        '
        'MacLbl2
        '
        Me.MacLbl2.Location = New System.Drawing.Point(8, 82)
        Me.MacLbl2.Name = "MacLbl2"
        Me.MacLbl2.Size = New System.Drawing.Size(100, 20)
        Me.MacLbl2.TabIndex = 72
        Me.MacLbl2.Text = "Mac 2"
        '
        'VibeCkBx2
        '
        Me.VibeCkBx2.Location = New System.Drawing.Point(220, 82)
        Me.VibeCkBx2.Name = "VibeCkBx2"
        Me.VibeCkBx2.Size = New System.Drawing.Size(110, 22)
        Me.VibeCkBx2.TabIndex = 73
        Me.VibeCkBx2.Text = "Vibe 2"
        '
        'PLCCkBx
        '
        Me.PLCCkBx.Location = New System.Drawing.Point(240, 24)
        Me.PLCCkBx.Name = "PLCCkBx"
        Me.PLCCkBx.Size = New System.Drawing.Size(110, 22)
        Me.PLCCkBx.TabIndex = 74
        Me.PLCCkBx.Text = "PLC"
        '
        'VibeCkBx
        '
        Me.VibeCkBx.Location = New System.Drawing.Point(356, 24)
        Me.VibeCkBx.Name = "VibeCkBx"
        Me.VibeCkBx.Size = New System.Drawing.Size(110, 22)
        Me.VibeCkBx.TabIndex = 75
        Me.VibeCkBx.Text = "Vibe"
        '
        'D4TCkBx
        '
        Me.D4TCkBx.Location = New System.Drawing.Point(8, 52)
        Me.D4TCkBx.Name = "D4TCkBx"
        Me.D4TCkBx.Size = New System.Drawing.Size(110, 22)
        Me.D4TCkBx.TabIndex = 76
        Me.D4TCkBx.Text = "D4 T"
        '
        'F4CkBx
        '
        Me.F4CkBx.Location = New System.Drawing.Point(124, 52)
        Me.F4CkBx.Name = "F4CkBx"
        Me.F4CkBx.Size = New System.Drawing.Size(110, 22)
        Me.F4CkBx.TabIndex = 77
        Me.F4CkBx.Text = "F4"
        '
        'F4TCkBx
        '
        Me.F4TCkBx.Location = New System.Drawing.Point(240, 52)
        Me.F4TCkBx.Name = "F4TCkBx"
        Me.F4TCkBx.Size = New System.Drawing.Size(110, 22)
        Me.F4TCkBx.TabIndex = 78
        Me.F4TCkBx.Text = "F4 T"
        '
        'TempGrpBx
        '
        Me.TempGrpBx.Controls.Add(Me.PMCkBx)
        Me.TempGrpBx.Controls.Add(Me.SettingsCkBx)
        Me.TempGrpBx.Controls.Add(Me.PLCCkBx)
        Me.TempGrpBx.Controls.Add(Me.VibeCkBx)
        Me.TempGrpBx.Controls.Add(Me.D4TCkBx)
        Me.TempGrpBx.Controls.Add(Me.F4CkBx)
        Me.TempGrpBx.Controls.Add(Me.F4TCkBx)
        Me.TempGrpBx.Location = New System.Drawing.Point(476, 44)
        Me.TempGrpBx.Name = "TempGrpBx"
        Me.TempGrpBx.Size = New System.Drawing.Size(480, 90)
        Me.TempGrpBx.TabIndex = 79
        Me.TempGrpBx.Text = "Temp"
        '
        'VibeGrpBx
        '
        Me.VibeGrpBx.Controls.Add(Me.MacAddrTxBx)
        Me.VibeGrpBx.Controls.Add(Me.MacLbl1)
        Me.VibeGrpBx.Controls.Add(Me.MacAddrTxBx4)
        Me.VibeGrpBx.Controls.Add(Me.MacLbl4)
        Me.VibeGrpBx.Controls.Add(Me.VibeCkBx4)
        Me.VibeGrpBx.Controls.Add(Me.MacAddrTxBx3)
        Me.VibeGrpBx.Controls.Add(Me.MacLbl3)
        Me.VibeGrpBx.Controls.Add(Me.VibeCkBx3)
        Me.VibeGrpBx.Controls.Add(Me.MacAddrTxBx2)
        Me.VibeGrpBx.Controls.Add(Me.MacLbl2)
        Me.VibeGrpBx.Controls.Add(Me.VibeCkBx2)
        Me.VibeGrpBx.Location = New System.Drawing.Point(8, 142)
        Me.VibeGrpBx.Name = "VibeGrpBx"
        Me.VibeGrpBx.Size = New System.Drawing.Size(354, 176)
        Me.VibeGrpBx.TabIndex = 80
        Me.VibeGrpBx.Text = "Vibe"
        '
        'PLCGrpBx
        '
        Me.PLCGrpBx.Controls.Add(Me.NetworkTxBx)
        Me.PLCGrpBx.Controls.Add(Me.NetworkLbl)
        Me.PLCGrpBx.Controls.Add(Me.IPTxBx)
        Me.PLCGrpBx.Controls.Add(Me.IPLbl)
        Me.PLCGrpBx.Location = New System.Drawing.Point(370, 142)
        Me.PLCGrpBx.Name = "PLCGrpBx"
        Me.PLCGrpBx.Size = New System.Drawing.Size(440, 62)
        Me.PLCGrpBx.TabIndex = 81
        Me.PLCGrpBx.Text = "PLC"
        '
        'NetworkTxBx
        '
        Me.NetworkTxBx.Location = New System.Drawing.Point(8, 24)
        Me.NetworkTxBx.Name = "NetworkTxBx"
        Me.NetworkTxBx.Size = New System.Drawing.Size(100, 22)
        Me.NetworkTxBx.TabIndex = 82
        '
        'NetworkLbl
        '
        Me.NetworkLbl.Location = New System.Drawing.Point(114, 24)
        Me.NetworkLbl.Name = "NetworkLbl"
        Me.NetworkLbl.Size = New System.Drawing.Size(100, 20)
        Me.NetworkLbl.TabIndex = 83
        Me.NetworkLbl.Text = "Network"
        '
        'IPTxBx
        '
        Me.IPTxBx.Location = New System.Drawing.Point(220, 24)
        Me.IPTxBx.Name = "IPTxBx"
        Me.IPTxBx.Size = New System.Drawing.Size(100, 22)
        Me.IPTxBx.TabIndex = 84
        '
        'IPLbl
        '
        Me.IPLbl.Location = New System.Drawing.Point(326, 24)
        Me.IPLbl.Name = "IPLbl"
        Me.IPLbl.Size = New System.Drawing.Size(100, 20)
        Me.IPLbl.TabIndex = 85
        Me.IPLbl.Text = "IP"
        '
        'D4TGrpBx
        '
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx6)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx5)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx4)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx3)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx2)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx1)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx0)
        Me.D4TGrpBx.Controls.Add(Me.IOOffColorBtn)
        Me.D4TGrpBx.Controls.Add(Me.Label5)
        Me.D4TGrpBx.Controls.Add(Me.IOOnColorBtn)
        Me.D4TGrpBx.Controls.Add(Me.SPLabel1)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn11)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn10)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn9)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn8)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn7)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn6)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn5)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn4)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn3)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn2)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn1)
        Me.D4TGrpBx.Controls.Add(Me.InOffColorBtn0)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn7)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn6)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn5)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn4)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn3)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn2)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn1)
        Me.D4TGrpBx.Controls.Add(Me.OutOnColorBtn0)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn7)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn6)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn5)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn4)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn3)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn2)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn1)
        Me.D4TGrpBx.Controls.Add(Me.OutOffColorBtn0)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn11)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn10)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn9)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn8)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn7)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn6)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn5)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn4)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn3)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn2)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn1)
        Me.D4TGrpBx.Controls.Add(Me.InOnColorBtn0)
        Me.D4TGrpBx.Controls.Add(Me.Label10)
        Me.D4TGrpBx.Controls.Add(Me.Label9)
        Me.D4TGrpBx.Controls.Add(Me.Label8)
        Me.D4TGrpBx.Controls.Add(Me.Label7)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl0)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx0)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl)
        Me.D4TGrpBx.Controls.Add(Me.Inputlbl)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl7)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx7)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl6)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx6)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl5)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx5)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl4)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx4)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl3)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx3)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl2)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx2)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl1)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx1)
        Me.D4TGrpBx.Controls.Add(Me.OutputLbl0)
        Me.D4TGrpBx.Controls.Add(Me.OutTxBx0)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl11)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx11)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl10)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx10)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl9)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx9)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl8)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx8)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl7)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx7)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl6)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx6)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl5)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx5)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl4)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx4)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl3)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx3)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl2)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx2)
        Me.D4TGrpBx.Controls.Add(Me.InputLbl1)
        Me.D4TGrpBx.Controls.Add(Me.InputTxBx1)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx11)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx10)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx9)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx8)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx7)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx6)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx5)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx4)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx3)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx2)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx1)
        Me.D4TGrpBx.Controls.Add(Me.InputOffTxBx0)
        Me.D4TGrpBx.Controls.Add(Me.Label3)
        Me.D4TGrpBx.Controls.Add(Me.Label4)
        Me.D4TGrpBx.Controls.Add(Me.Label2)
        Me.D4TGrpBx.Controls.Add(Me.Label1)
        Me.D4TGrpBx.Controls.Add(Me.OutOffTxBx7)
        Me.D4TGrpBx.Location = New System.Drawing.Point(8, 326)
        Me.D4TGrpBx.Name = "D4TGrpBx"
        Me.D4TGrpBx.Size = New System.Drawing.Size(460, 1050)
        Me.D4TGrpBx.TabIndex = 86
        Me.D4TGrpBx.Text = "D4 T"
        '
        'ExitButton
        '
        Me.ExitButton.Location = New System.Drawing.Point(8, 8)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(100, 26)
        Me.ExitButton.TabIndex = 87
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'InputLbl0
        '
        Me.InputLbl0.Location = New System.Drawing.Point(114, 508)
        Me.InputLbl0.Name = "InputLbl0"
        Me.InputLbl0.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl0.TabIndex = 88
        Me.InputLbl0.Text = "Input 0"
        '
        'InputTxBx0
        '
        Me.InputTxBx0.Location = New System.Drawing.Point(220, 508)
        Me.InputTxBx0.Name = "InputTxBx0"
        Me.InputTxBx0.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx0.TabIndex = 89
        '
        'OutputLbl
        '
        Me.OutputLbl.Location = New System.Drawing.Point(8, 82)
        Me.OutputLbl.Name = "OutputLbl"
        Me.OutputLbl.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl.TabIndex = 90
        Me.OutputLbl.Text = "Output"
        '
        'Inputlbl
        '
        Me.Inputlbl.Location = New System.Drawing.Point(114, 82)
        Me.Inputlbl.Name = "Inputlbl"
        Me.Inputlbl.Size = New System.Drawing.Size(100, 20)
        Me.Inputlbl.TabIndex = 91
        Me.Inputlbl.Text = "Input"
        '
        'OutputLbl7
        '
        Me.OutputLbl7.Location = New System.Drawing.Point(326, 718)
        Me.OutputLbl7.Name = "OutputLbl7"
        Me.OutputLbl7.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl7.TabIndex = 92
        Me.OutputLbl7.Text = "Output 7"
        '
        'OutTxBx7
        '
        Me.OutTxBx7.Location = New System.Drawing.Point(230, 904)
        Me.OutTxBx7.Name = "OutTxBx7"
        Me.OutTxBx7.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx7.TabIndex = 93
        '
        'OutputLbl6
        '
        Me.OutputLbl6.Location = New System.Drawing.Point(326, 688)
        Me.OutputLbl6.Name = "OutputLbl6"
        Me.OutputLbl6.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl6.TabIndex = 94
        Me.OutputLbl6.Text = "Output 6"
        '
        'OutTxBx6
        '
        Me.OutTxBx6.Location = New System.Drawing.Point(230, 878)
        Me.OutTxBx6.Name = "OutTxBx6"
        Me.OutTxBx6.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx6.TabIndex = 95
        '
        'OutputLbl5
        '
        Me.OutputLbl5.Location = New System.Drawing.Point(326, 658)
        Me.OutputLbl5.Name = "OutputLbl5"
        Me.OutputLbl5.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl5.TabIndex = 96
        Me.OutputLbl5.Text = "Output 5"
        '
        'OutTxBx5
        '
        Me.OutTxBx5.Location = New System.Drawing.Point(8, 1008)
        Me.OutTxBx5.Name = "OutTxBx5"
        Me.OutTxBx5.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx5.TabIndex = 97
        '
        'OutputLbl4
        '
        Me.OutputLbl4.Location = New System.Drawing.Point(326, 628)
        Me.OutputLbl4.Name = "OutputLbl4"
        Me.OutputLbl4.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl4.TabIndex = 98
        Me.OutputLbl4.Text = "Output 4"
        '
        'OutTxBx4
        '
        Me.OutTxBx4.Location = New System.Drawing.Point(8, 982)
        Me.OutTxBx4.Name = "OutTxBx4"
        Me.OutTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx4.TabIndex = 99
        '
        'OutputLbl3
        '
        Me.OutputLbl3.Location = New System.Drawing.Point(326, 598)
        Me.OutputLbl3.Name = "OutputLbl3"
        Me.OutputLbl3.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl3.TabIndex = 100
        Me.OutputLbl3.Text = "Output 3"
        '
        'OutTxBx3
        '
        Me.OutTxBx3.Location = New System.Drawing.Point(8, 956)
        Me.OutTxBx3.Name = "OutTxBx3"
        Me.OutTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx3.TabIndex = 101
        '
        'OutputLbl2
        '
        Me.OutputLbl2.Location = New System.Drawing.Point(326, 568)
        Me.OutputLbl2.Name = "OutputLbl2"
        Me.OutputLbl2.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl2.TabIndex = 102
        Me.OutputLbl2.Text = "Output 2"
        '
        'OutTxBx2
        '
        Me.OutTxBx2.Location = New System.Drawing.Point(8, 930)
        Me.OutTxBx2.Name = "OutTxBx2"
        Me.OutTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx2.TabIndex = 103
        '
        'OutputLbl1
        '
        Me.OutputLbl1.Location = New System.Drawing.Point(326, 538)
        Me.OutputLbl1.Name = "OutputLbl1"
        Me.OutputLbl1.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl1.TabIndex = 104
        Me.OutputLbl1.Text = "Output 1"
        '
        'OutTxBx1
        '
        Me.OutTxBx1.Location = New System.Drawing.Point(8, 904)
        Me.OutTxBx1.Name = "OutTxBx1"
        Me.OutTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx1.TabIndex = 105
        '
        'OutputLbl0
        '
        Me.OutputLbl0.Location = New System.Drawing.Point(326, 508)
        Me.OutputLbl0.Name = "OutputLbl0"
        Me.OutputLbl0.Size = New System.Drawing.Size(100, 20)
        Me.OutputLbl0.TabIndex = 106
        Me.OutputLbl0.Text = "Output 0"
        '
        'OutTxBx0
        '
        Me.OutTxBx0.Location = New System.Drawing.Point(8, 878)
        Me.OutTxBx0.Name = "OutTxBx0"
        Me.OutTxBx0.Size = New System.Drawing.Size(100, 22)
        Me.OutTxBx0.TabIndex = 107
        '
        'InputLbl11
        '
        Me.InputLbl11.Location = New System.Drawing.Point(114, 838)
        Me.InputLbl11.Name = "InputLbl11"
        Me.InputLbl11.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl11.TabIndex = 108
        Me.InputLbl11.Text = "Input 11"
        '
        'InputTxBx11
        '
        Me.InputTxBx11.Location = New System.Drawing.Point(220, 838)
        Me.InputTxBx11.Name = "InputTxBx11"
        Me.InputTxBx11.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx11.TabIndex = 109
        '
        'InputLbl10
        '
        Me.InputLbl10.Location = New System.Drawing.Point(114, 808)
        Me.InputLbl10.Name = "InputLbl10"
        Me.InputLbl10.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl10.TabIndex = 110
        Me.InputLbl10.Text = "Input 10"
        '
        'InputTxBx10
        '
        Me.InputTxBx10.Location = New System.Drawing.Point(220, 808)
        Me.InputTxBx10.Name = "InputTxBx10"
        Me.InputTxBx10.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx10.TabIndex = 111
        '
        'InputLbl9
        '
        Me.InputLbl9.Location = New System.Drawing.Point(114, 778)
        Me.InputLbl9.Name = "InputLbl9"
        Me.InputLbl9.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl9.TabIndex = 112
        Me.InputLbl9.Text = "Input 9"
        '
        'InputTxBx9
        '
        Me.InputTxBx9.Location = New System.Drawing.Point(220, 778)
        Me.InputTxBx9.Name = "InputTxBx9"
        Me.InputTxBx9.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx9.TabIndex = 113
        '
        'InputLbl8
        '
        Me.InputLbl8.Location = New System.Drawing.Point(114, 748)
        Me.InputLbl8.Name = "InputLbl8"
        Me.InputLbl8.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl8.TabIndex = 114
        Me.InputLbl8.Text = "Input 8"
        '
        'InputTxBx8
        '
        Me.InputTxBx8.Location = New System.Drawing.Point(220, 748)
        Me.InputTxBx8.Name = "InputTxBx8"
        Me.InputTxBx8.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx8.TabIndex = 115
        '
        'InputLbl7
        '
        Me.InputLbl7.Location = New System.Drawing.Point(114, 718)
        Me.InputLbl7.Name = "InputLbl7"
        Me.InputLbl7.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl7.TabIndex = 116
        Me.InputLbl7.Text = "Input 7"
        '
        'InputTxBx7
        '
        Me.InputTxBx7.Location = New System.Drawing.Point(220, 718)
        Me.InputTxBx7.Name = "InputTxBx7"
        Me.InputTxBx7.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx7.TabIndex = 117
        '
        'InputLbl6
        '
        Me.InputLbl6.Location = New System.Drawing.Point(114, 688)
        Me.InputLbl6.Name = "InputLbl6"
        Me.InputLbl6.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl6.TabIndex = 118
        Me.InputLbl6.Text = "Input 6"
        '
        'InputTxBx6
        '
        Me.InputTxBx6.Location = New System.Drawing.Point(220, 688)
        Me.InputTxBx6.Name = "InputTxBx6"
        Me.InputTxBx6.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx6.TabIndex = 119
        '
        'InputLbl5
        '
        Me.InputLbl5.Location = New System.Drawing.Point(114, 658)
        Me.InputLbl5.Name = "InputLbl5"
        Me.InputLbl5.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl5.TabIndex = 120
        Me.InputLbl5.Text = "Input 5"
        '
        'InputTxBx5
        '
        Me.InputTxBx5.Location = New System.Drawing.Point(220, 658)
        Me.InputTxBx5.Name = "InputTxBx5"
        Me.InputTxBx5.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx5.TabIndex = 121
        '
        'InputLbl4
        '
        Me.InputLbl4.Location = New System.Drawing.Point(114, 628)
        Me.InputLbl4.Name = "InputLbl4"
        Me.InputLbl4.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl4.TabIndex = 122
        Me.InputLbl4.Text = "Input 4"
        '
        'InputTxBx4
        '
        Me.InputTxBx4.Location = New System.Drawing.Point(220, 628)
        Me.InputTxBx4.Name = "InputTxBx4"
        Me.InputTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx4.TabIndex = 123
        '
        'InputLbl3
        '
        Me.InputLbl3.Location = New System.Drawing.Point(114, 598)
        Me.InputLbl3.Name = "InputLbl3"
        Me.InputLbl3.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl3.TabIndex = 124
        Me.InputLbl3.Text = "Input 3"
        '
        'InputTxBx3
        '
        Me.InputTxBx3.Location = New System.Drawing.Point(220, 598)
        Me.InputTxBx3.Name = "InputTxBx3"
        Me.InputTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx3.TabIndex = 125
        '
        'InputLbl2
        '
        Me.InputLbl2.Location = New System.Drawing.Point(114, 568)
        Me.InputLbl2.Name = "InputLbl2"
        Me.InputLbl2.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl2.TabIndex = 126
        Me.InputLbl2.Text = "Input 2"
        '
        'InputTxBx2
        '
        Me.InputTxBx2.Location = New System.Drawing.Point(220, 568)
        Me.InputTxBx2.Name = "InputTxBx2"
        Me.InputTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx2.TabIndex = 127
        '
        'InputLbl1
        '
        Me.InputLbl1.Location = New System.Drawing.Point(114, 538)
        Me.InputLbl1.Name = "InputLbl1"
        Me.InputLbl1.Size = New System.Drawing.Size(100, 20)
        Me.InputLbl1.TabIndex = 128
        Me.InputLbl1.Text = "Input 1"
        '
        'InputTxBx1
        '
        Me.InputTxBx1.Location = New System.Drawing.Point(220, 538)
        Me.InputTxBx1.Name = "InputTxBx1"
        Me.InputTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.InputTxBx1.TabIndex = 129
        '
        'InputOffTxBx11
        '
        Me.InputOffTxBx11.Location = New System.Drawing.Point(336, 1008)
        Me.InputOffTxBx11.Name = "InputOffTxBx11"
        Me.InputOffTxBx11.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx11.TabIndex = 130
        '
        'InputOffTxBx10
        '
        Me.InputOffTxBx10.Location = New System.Drawing.Point(336, 982)
        Me.InputOffTxBx10.Name = "InputOffTxBx10"
        Me.InputOffTxBx10.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx10.TabIndex = 131
        '
        'InputOffTxBx9
        '
        Me.InputOffTxBx9.Location = New System.Drawing.Point(336, 956)
        Me.InputOffTxBx9.Name = "InputOffTxBx9"
        Me.InputOffTxBx9.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx9.TabIndex = 132
        '
        'InputOffTxBx8
        '
        Me.InputOffTxBx8.Location = New System.Drawing.Point(336, 930)
        Me.InputOffTxBx8.Name = "InputOffTxBx8"
        Me.InputOffTxBx8.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx8.TabIndex = 133
        '
        'InputOffTxBx7
        '
        Me.InputOffTxBx7.Location = New System.Drawing.Point(336, 904)
        Me.InputOffTxBx7.Name = "InputOffTxBx7"
        Me.InputOffTxBx7.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx7.TabIndex = 134
        '
        'InputOffTxBx6
        '
        Me.InputOffTxBx6.Location = New System.Drawing.Point(336, 878)
        Me.InputOffTxBx6.Name = "InputOffTxBx6"
        Me.InputOffTxBx6.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx6.TabIndex = 135
        '
        'InputOffTxBx5
        '
        Me.InputOffTxBx5.Location = New System.Drawing.Point(114, 1008)
        Me.InputOffTxBx5.Name = "InputOffTxBx5"
        Me.InputOffTxBx5.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx5.TabIndex = 136
        '
        'InputOffTxBx4
        '
        Me.InputOffTxBx4.Location = New System.Drawing.Point(114, 982)
        Me.InputOffTxBx4.Name = "InputOffTxBx4"
        Me.InputOffTxBx4.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx4.TabIndex = 137
        '
        'InputOffTxBx3
        '
        Me.InputOffTxBx3.Location = New System.Drawing.Point(114, 956)
        Me.InputOffTxBx3.Name = "InputOffTxBx3"
        Me.InputOffTxBx3.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx3.TabIndex = 138
        '
        'InputOffTxBx2
        '
        Me.InputOffTxBx2.Location = New System.Drawing.Point(114, 930)
        Me.InputOffTxBx2.Name = "InputOffTxBx2"
        Me.InputOffTxBx2.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx2.TabIndex = 139
        '
        'InputOffTxBx1
        '
        Me.InputOffTxBx1.Location = New System.Drawing.Point(114, 904)
        Me.InputOffTxBx1.Name = "InputOffTxBx1"
        Me.InputOffTxBx1.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx1.TabIndex = 140
        '
        'InputOffTxBx0
        '
        Me.InputOffTxBx0.Location = New System.Drawing.Point(114, 878)
        Me.InputOffTxBx0.Name = "InputOffTxBx0"
        Me.InputOffTxBx0.Size = New System.Drawing.Size(100, 22)
        Me.InputOffTxBx0.TabIndex = 141
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(220, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 142
        Me.Label3.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(326, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 144
        Me.Label2.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(114, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = ""
        '
        'OutOffTxBx7
        '
        Me.OutOffTxBx7.Location = New System.Drawing.Point(8, 348)
        Me.OutOffTxBx7.Name = "OutOffTxBx7"
        Me.OutOffTxBx7.Size = New System.Drawing.Size(100, 22)
        Me.OutOffTxBx7.TabIndex = 146
        '
        'SystemSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(972, 1390)
        Me.Controls.Add(Me.EventOutGrpBx)
        Me.Controls.Add(Me.TempGrpBx)
        Me.Controls.Add(Me.VibeGrpBx)
        Me.Controls.Add(Me.PLCGrpBx)
        Me.Controls.Add(Me.D4TGrpBx)
        Me.Controls.Add(Me.ExitButton)
        Me.Name = "SystemSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Setup"
        Me.EventOutGrpBx.ResumeLayout(False)
        Me.TempGrpBx.ResumeLayout(False)
        Me.VibeGrpBx.ResumeLayout(False)
        Me.PLCGrpBx.ResumeLayout(False)
        Me.D4TGrpBx.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
