Partial Class Control1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Control1))
        Me.SPBtn2 = New System.Windows.Forms.Button()
        Me.Off2Btn = New System.Windows.Forms.Button()
        Me.Manual2Btn = New System.Windows.Forms.Button()
        Me.Auto2Btn = New System.Windows.Forms.Button()
        Me.Power2 = New System.Windows.Forms.Label()
        Me.Cmode2Label = New System.Windows.Forms.Label()
        Me.ClosedLoopSP2 = New System.Windows.Forms.Label()
        Me.PV2 = New System.Windows.Forms.Label()
        Me.ControlModeLbl2 = New System.Windows.Forms.Label()
        Me.HeatPwrLbl2 = New System.Windows.Forms.Label()
        Me.Loop2Temp = New System.Windows.Forms.Label()
        Me.SPBtn1 = New System.Windows.Forms.Button()
        Me.Manual1Btn = New System.Windows.Forms.Button()
        Me.Off1Btn = New System.Windows.Forms.Button()
        Me.Auto1Btn = New System.Windows.Forms.Button()
        Me.Power1 = New System.Windows.Forms.Label()
        Me.Cmode1Label = New System.Windows.Forms.Label()
        Me.ControlModeLbl1 = New System.Windows.Forms.Label()
        Me.PV1 = New System.Windows.Forms.Label()
        Me.HeatPwrLbl1 = New System.Windows.Forms.Label()
        Me.Loop1Temp = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.MonitorLbl1 = New System.Windows.Forms.Label()
        Me.Monitor1 = New System.Windows.Forms.Label()
        Me.ControlGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.RampRateBtn2 = New System.Windows.Forms.Button()
        Me.RampRateLbl2 = New System.Windows.Forms.Label()
        Me.RampScaleCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.RampScaleLbl2 = New System.Windows.Forms.Label()
        Me.RampActionCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.RampLbl2 = New System.Windows.Forms.Label()
        Me.SingleSPCkBx2 = New System.Windows.Forms.CheckBox()
        Me.PowerSP2 = New System.Windows.Forms.Label()
        Me.Monitor2 = New System.Windows.Forms.Label()
        Me.MonitorLbl2 = New System.Windows.Forms.Label()
        Me.CoolPwrLbl2 = New System.Windows.Forms.Label()
        Me.CoolPower2 = New System.Windows.Forms.Label()
        Me.ControlGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.RampRateBtn1 = New System.Windows.Forms.Button()
        Me.RampRateLbl1 = New System.Windows.Forms.Label()
        Me.RampScaleCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.RampScaleLbl1 = New System.Windows.Forms.Label()
        Me.RampActionCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.RampLbl1 = New System.Windows.Forms.Label()
        Me.PowerSP1 = New System.Windows.Forms.Label()
        Me.ClosedLoopSP1 = New System.Windows.Forms.Label()
        Me.SingleSPCkBx1 = New System.Windows.Forms.CheckBox()
        Me.CoolPwrLbl1 = New System.Windows.Forms.Label()
        Me.CoolPower1 = New System.Windows.Forms.Label()
        Me.ControlGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.RampRateBtn3 = New System.Windows.Forms.Button()
        Me.RampRateLbl3 = New System.Windows.Forms.Label()
        Me.RampScaleCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.RampActionCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.RampLbl3 = New System.Windows.Forms.Label()
        Me.PowerSP3 = New System.Windows.Forms.Label()
        Me.CoolPwrLbl3 = New System.Windows.Forms.Label()
        Me.CoolPower3 = New System.Windows.Forms.Label()
        Me.SPBtn3 = New System.Windows.Forms.Button()
        Me.Loop3Temp = New System.Windows.Forms.Label()
        Me.HeatPwrLbl3 = New System.Windows.Forms.Label()
        Me.ClosedLoopSP3 = New System.Windows.Forms.Label()
        Me.Auto3Btn = New System.Windows.Forms.Button()
        Me.CMode3Label = New System.Windows.Forms.Label()
        Me.Manual3Btn = New System.Windows.Forms.Button()
        Me.OffBtn3 = New System.Windows.Forms.Button()
        Me.ControlModeLbl3 = New System.Windows.Forms.Label()
        Me.PV3 = New System.Windows.Forms.Label()
        Me.Power3 = New System.Windows.Forms.Label()
        Me.ControlGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.RampRateBtn4 = New System.Windows.Forms.Button()
        Me.RampRateLbl4 = New System.Windows.Forms.Label()
        Me.RampScaleCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.RampActionCmboBx4 = New System.Windows.Forms.ComboBox()
        Me.RampLbl4 = New System.Windows.Forms.Label()
        Me.PowerSP4 = New System.Windows.Forms.Label()
        Me.CoolPwrLbl4 = New System.Windows.Forms.Label()
        Me.CoolPower4 = New System.Windows.Forms.Label()
        Me.SPBtn4 = New System.Windows.Forms.Button()
        Me.Loop4Temp = New System.Windows.Forms.Label()
        Me.HeatPwrLbl4 = New System.Windows.Forms.Label()
        Me.ClosedLoopSP4 = New System.Windows.Forms.Label()
        Me.Auto4Btn = New System.Windows.Forms.Button()
        Me.CMode4Label = New System.Windows.Forms.Label()
        Me.Manual4Btn = New System.Windows.Forms.Button()
        Me.OffBtn4 = New System.Windows.Forms.Button()
        Me.ControlModeLbl4 = New System.Windows.Forms.Label()
        Me.PV4 = New System.Windows.Forms.Label()
        Me.Power4 = New System.Windows.Forms.Label()
        Me.ControlGrpBx2.SuspendLayout()
        Me.ControlGrpBx1.SuspendLayout()
        Me.ControlGrpBx3.SuspendLayout()
        Me.ControlGrpBx4.SuspendLayout()
        Me.SuspendLayout()
        '
        'SPBtn2
        '
        Me.SPBtn2.BackColor = System.Drawing.Color.Gainsboro
        Me.SPBtn2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPBtn2.ForeColor = System.Drawing.Color.Black
        Me.SPBtn2.Location = New System.Drawing.Point(64, 28)
        Me.SPBtn2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SPBtn2.Name = "SPBtn2"
        Me.SPBtn2.Size = New System.Drawing.Size(152, 64)
        Me.SPBtn2.TabIndex = 211
        Me.SPBtn2.Text = "Setpoint"
        Me.SPBtn2.UseVisualStyleBackColor = True
        '
        'Off2Btn
        '
        Me.Off2Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Off2Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off2Btn.ForeColor = System.Drawing.Color.Black
        Me.Off2Btn.Location = New System.Drawing.Point(334, 240)
        Me.Off2Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Off2Btn.Name = "Off2Btn"
        Me.Off2Btn.Size = New System.Drawing.Size(152, 64)
        Me.Off2Btn.TabIndex = 209
        Me.Off2Btn.Text = "OFF"
        Me.Off2Btn.UseVisualStyleBackColor = True
        '
        'Manual2Btn
        '
        Me.Manual2Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Manual2Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual2Btn.ForeColor = System.Drawing.Color.Black
        Me.Manual2Btn.Location = New System.Drawing.Point(174, 240)
        Me.Manual2Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Manual2Btn.Name = "Manual2Btn"
        Me.Manual2Btn.Size = New System.Drawing.Size(152, 64)
        Me.Manual2Btn.TabIndex = 209
        Me.Manual2Btn.Text = "MANUAL"
        Me.Manual2Btn.UseVisualStyleBackColor = True
        '
        'Auto2Btn
        '
        Me.Auto2Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Auto2Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auto2Btn.ForeColor = System.Drawing.Color.Black
        Me.Auto2Btn.Location = New System.Drawing.Point(14, 240)
        Me.Auto2Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Auto2Btn.Name = "Auto2Btn"
        Me.Auto2Btn.Size = New System.Drawing.Size(152, 64)
        Me.Auto2Btn.TabIndex = 209
        Me.Auto2Btn.Text = "AUTO"
        Me.Auto2Btn.UseVisualStyleBackColor = True
        '
        'Power2
        '
        Me.Power2.AutoSize = True
        Me.Power2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Power2.ForeColor = System.Drawing.Color.OrangeRed
        Me.Power2.Location = New System.Drawing.Point(252, 147)
        Me.Power2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Power2.Name = "Power2"
        Me.Power2.Size = New System.Drawing.Size(124, 43)
        Me.Power2.TabIndex = 205
        Me.Power2.Text = "XXXXX"
        '
        'Cmode2Label
        '
        Me.Cmode2Label.AutoSize = True
        Me.Cmode2Label.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmode2Label.ForeColor = System.Drawing.Color.Black
        Me.Cmode2Label.Location = New System.Drawing.Point(252, 322)
        Me.Cmode2Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Cmode2Label.Name = "Cmode2Label"
        Me.Cmode2Label.Size = New System.Drawing.Size(94, 43)
        Me.Cmode2Label.TabIndex = 205
        Me.Cmode2Label.Text = "Error"
        Me.Cmode2Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClosedLoopSP2
        '
        Me.ClosedLoopSP2.AutoSize = True
        Me.ClosedLoopSP2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClosedLoopSP2.ForeColor = System.Drawing.Color.Black
        Me.ClosedLoopSP2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClosedLoopSP2.Location = New System.Drawing.Point(252, 42)
        Me.ClosedLoopSP2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ClosedLoopSP2.Name = "ClosedLoopSP2"
        Me.ClosedLoopSP2.Size = New System.Drawing.Size(122, 37)
        Me.ClosedLoopSP2.TabIndex = 204
        Me.ClosedLoopSP2.Text = "XXXXX"
        Me.ClosedLoopSP2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PV2
        '
        Me.PV2.AutoSize = True
        Me.PV2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV2.ForeColor = System.Drawing.Color.Black
        Me.PV2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PV2.Location = New System.Drawing.Point(252, 99)
        Me.PV2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PV2.Name = "PV2"
        Me.PV2.Size = New System.Drawing.Size(166, 43)
        Me.PV2.TabIndex = 203
        Me.PV2.Text = "XXXXXXX"
        Me.PV2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ControlModeLbl2
        '
        Me.ControlModeLbl2.AutoSize = True
        Me.ControlModeLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlModeLbl2.ForeColor = System.Drawing.Color.Black
        Me.ControlModeLbl2.Location = New System.Drawing.Point(30, 328)
        Me.ControlModeLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlModeLbl2.Name = "ControlModeLbl2"
        Me.ControlModeLbl2.Size = New System.Drawing.Size(189, 24)
        Me.ControlModeLbl2.TabIndex = 177
        Me.ControlModeLbl2.Text = "Current Control Mode"
        Me.ControlModeLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeatPwrLbl2
        '
        Me.HeatPwrLbl2.AutoSize = True
        Me.HeatPwrLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeatPwrLbl2.ForeColor = System.Drawing.Color.Black
        Me.HeatPwrLbl2.Location = New System.Drawing.Point(94, 153)
        Me.HeatPwrLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeatPwrLbl2.Name = "HeatPwrLbl2"
        Me.HeatPwrLbl2.Size = New System.Drawing.Size(119, 24)
        Me.HeatPwrLbl2.TabIndex = 177
        Me.HeatPwrLbl2.Text = "Heat Power %"
        Me.HeatPwrLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Loop2Temp
        '
        Me.Loop2Temp.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loop2Temp.ForeColor = System.Drawing.Color.Black
        Me.Loop2Temp.Location = New System.Drawing.Point(28, 98)
        Me.Loop2Temp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Loop2Temp.Name = "Loop2Temp"
        Me.Loop2Temp.Size = New System.Drawing.Size(186, 38)
        Me.Loop2Temp.TabIndex = 175
        Me.Loop2Temp.Text = "Zone 2 Temp"
        Me.Loop2Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SPBtn1
        '
        Me.SPBtn1.BackColor = System.Drawing.Color.Gainsboro
        Me.SPBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPBtn1.ForeColor = System.Drawing.Color.Black
        Me.SPBtn1.Location = New System.Drawing.Point(64, 28)
        Me.SPBtn1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SPBtn1.Name = "SPBtn1"
        Me.SPBtn1.Size = New System.Drawing.Size(152, 64)
        Me.SPBtn1.TabIndex = 210
        Me.SPBtn1.Text = "Setpoint"
        Me.SPBtn1.UseVisualStyleBackColor = True
        '
        'Manual1Btn
        '
        Me.Manual1Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Manual1Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual1Btn.ForeColor = System.Drawing.Color.Black
        Me.Manual1Btn.Location = New System.Drawing.Point(174, 240)
        Me.Manual1Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Manual1Btn.Name = "Manual1Btn"
        Me.Manual1Btn.Size = New System.Drawing.Size(152, 64)
        Me.Manual1Btn.TabIndex = 208
        Me.Manual1Btn.Text = "MANUAL"
        Me.Manual1Btn.UseVisualStyleBackColor = True
        '
        'Off1Btn
        '
        Me.Off1Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Off1Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Off1Btn.ForeColor = System.Drawing.Color.Black
        Me.Off1Btn.Location = New System.Drawing.Point(334, 240)
        Me.Off1Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Off1Btn.Name = "Off1Btn"
        Me.Off1Btn.Size = New System.Drawing.Size(152, 64)
        Me.Off1Btn.TabIndex = 207
        Me.Off1Btn.Text = "OFF"
        Me.Off1Btn.UseVisualStyleBackColor = True
        '
        'Auto1Btn
        '
        Me.Auto1Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Auto1Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auto1Btn.ForeColor = System.Drawing.Color.Black
        Me.Auto1Btn.Location = New System.Drawing.Point(14, 240)
        Me.Auto1Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Auto1Btn.Name = "Auto1Btn"
        Me.Auto1Btn.Size = New System.Drawing.Size(152, 64)
        Me.Auto1Btn.TabIndex = 205
        Me.Auto1Btn.Text = "AUTO"
        Me.Auto1Btn.UseVisualStyleBackColor = True
        '
        'Power1
        '
        Me.Power1.AutoSize = True
        Me.Power1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Power1.ForeColor = System.Drawing.Color.OrangeRed
        Me.Power1.Location = New System.Drawing.Point(252, 147)
        Me.Power1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Power1.Name = "Power1"
        Me.Power1.Size = New System.Drawing.Size(124, 43)
        Me.Power1.TabIndex = 206
        Me.Power1.Text = "XXXXX"
        '
        'Cmode1Label
        '
        Me.Cmode1Label.AutoSize = True
        Me.Cmode1Label.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmode1Label.ForeColor = System.Drawing.Color.Black
        Me.Cmode1Label.Location = New System.Drawing.Point(252, 322)
        Me.Cmode1Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Cmode1Label.Name = "Cmode1Label"
        Me.Cmode1Label.Size = New System.Drawing.Size(94, 43)
        Me.Cmode1Label.TabIndex = 204
        Me.Cmode1Label.Text = "Error"
        Me.Cmode1Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ControlModeLbl1
        '
        Me.ControlModeLbl1.AutoSize = True
        Me.ControlModeLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlModeLbl1.ForeColor = System.Drawing.Color.Black
        Me.ControlModeLbl1.Location = New System.Drawing.Point(30, 328)
        Me.ControlModeLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlModeLbl1.Name = "ControlModeLbl1"
        Me.ControlModeLbl1.Size = New System.Drawing.Size(189, 24)
        Me.ControlModeLbl1.TabIndex = 176
        Me.ControlModeLbl1.Text = "Current Control Mode"
        Me.ControlModeLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PV1
        '
        Me.PV1.AutoSize = True
        Me.PV1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV1.ForeColor = System.Drawing.Color.Black
        Me.PV1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PV1.Location = New System.Drawing.Point(252, 93)
        Me.PV1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PV1.Name = "PV1"
        Me.PV1.Size = New System.Drawing.Size(166, 43)
        Me.PV1.TabIndex = 202
        Me.PV1.Text = "XXXXXXX"
        Me.PV1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeatPwrLbl1
        '
        Me.HeatPwrLbl1.AutoSize = True
        Me.HeatPwrLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeatPwrLbl1.ForeColor = System.Drawing.Color.Black
        Me.HeatPwrLbl1.Location = New System.Drawing.Point(94, 153)
        Me.HeatPwrLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeatPwrLbl1.Name = "HeatPwrLbl1"
        Me.HeatPwrLbl1.Size = New System.Drawing.Size(119, 24)
        Me.HeatPwrLbl1.TabIndex = 175
        Me.HeatPwrLbl1.Text = "Heat Power %"
        Me.HeatPwrLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Loop1Temp
        '
        Me.Loop1Temp.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loop1Temp.ForeColor = System.Drawing.Color.Black
        Me.Loop1Temp.Location = New System.Drawing.Point(28, 98)
        Me.Loop1Temp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Loop1Temp.Name = "Loop1Temp"
        Me.Loop1Temp.Size = New System.Drawing.Size(186, 38)
        Me.Loop1Temp.TabIndex = 174
        Me.Loop1Temp.Text = "Zone 1 Temp"
        Me.Loop1Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(579, 927)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(183, 86)
        Me.ReturnBtn.TabIndex = 171
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'MonitorLbl1
        '
        Me.MonitorLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonitorLbl1.ForeColor = System.Drawing.Color.Black
        Me.MonitorLbl1.Location = New System.Drawing.Point(8, 354)
        Me.MonitorLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MonitorLbl1.Name = "MonitorLbl1"
        Me.MonitorLbl1.Size = New System.Drawing.Size(232, 46)
        Me.MonitorLbl1.TabIndex = 177
        Me.MonitorLbl1.Text = "Secondary Loop"
        Me.MonitorLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Monitor1
        '
        Me.Monitor1.AutoSize = True
        Me.Monitor1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Monitor1.ForeColor = System.Drawing.Color.Black
        Me.Monitor1.Location = New System.Drawing.Point(252, 363)
        Me.Monitor1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Monitor1.Name = "Monitor1"
        Me.Monitor1.Size = New System.Drawing.Size(124, 43)
        Me.Monitor1.TabIndex = 204
        Me.Monitor1.Text = "XXXXX"
        Me.Monitor1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ControlGrpBx2
        '
        Me.ControlGrpBx2.Controls.Add(Me.RampRateBtn2)
        Me.ControlGrpBx2.Controls.Add(Me.RampRateLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.RampScaleCmboBx2)
        Me.ControlGrpBx2.Controls.Add(Me.RampScaleLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.RampActionCmboBx2)
        Me.ControlGrpBx2.Controls.Add(Me.RampLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.SingleSPCkBx2)
        Me.ControlGrpBx2.Controls.Add(Me.PowerSP2)
        Me.ControlGrpBx2.Controls.Add(Me.Monitor2)
        Me.ControlGrpBx2.Controls.Add(Me.MonitorLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.CoolPwrLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.CoolPower2)
        Me.ControlGrpBx2.Controls.Add(Me.SPBtn2)
        Me.ControlGrpBx2.Controls.Add(Me.HeatPwrLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.ControlModeLbl2)
        Me.ControlGrpBx2.Controls.Add(Me.ClosedLoopSP2)
        Me.ControlGrpBx2.Controls.Add(Me.Cmode2Label)
        Me.ControlGrpBx2.Controls.Add(Me.Loop2Temp)
        Me.ControlGrpBx2.Controls.Add(Me.Off2Btn)
        Me.ControlGrpBx2.Controls.Add(Me.Power2)
        Me.ControlGrpBx2.Controls.Add(Me.Auto2Btn)
        Me.ControlGrpBx2.Controls.Add(Me.PV2)
        Me.ControlGrpBx2.Controls.Add(Me.Manual2Btn)
        Me.ControlGrpBx2.Location = New System.Drawing.Point(663, 15)
        Me.ControlGrpBx2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx2.Name = "ControlGrpBx2"
        Me.ControlGrpBx2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx2.Size = New System.Drawing.Size(644, 446)
        Me.ControlGrpBx2.TabIndex = 214
        Me.ControlGrpBx2.TabStop = False
        Me.ControlGrpBx2.Text = "Control Loop 2"
        '
        'RampRateBtn2
        '
        Me.RampRateBtn2.BackColor = System.Drawing.Color.Gainsboro
        Me.RampRateBtn2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateBtn2.ForeColor = System.Drawing.Color.Black
        Me.RampRateBtn2.Location = New System.Drawing.Point(458, 322)
        Me.RampRateBtn2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RampRateBtn2.Name = "RampRateBtn2"
        Me.RampRateBtn2.Size = New System.Drawing.Size(152, 64)
        Me.RampRateBtn2.TabIndex = 231
        Me.RampRateBtn2.Text = "Ramp Rate"
        Me.RampRateBtn2.UseVisualStyleBackColor = True
        '
        'RampRateLbl2
        '
        Me.RampRateLbl2.AutoSize = True
        Me.RampRateLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateLbl2.ForeColor = System.Drawing.Color.Black
        Me.RampRateLbl2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RampRateLbl2.Location = New System.Drawing.Point(484, 394)
        Me.RampRateLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampRateLbl2.Name = "RampRateLbl2"
        Me.RampRateLbl2.Size = New System.Drawing.Size(111, 43)
        Me.RampRateLbl2.TabIndex = 230
        Me.RampRateLbl2.Text = "XX.XX"
        Me.RampRateLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RampScaleCmboBx2
        '
        Me.RampScaleCmboBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleCmboBx2.FormattingEnabled = True
        Me.RampScaleCmboBx2.Items.AddRange(New Object() {"Hours", "Minutes", "NA"})
        Me.RampScaleCmboBx2.Location = New System.Drawing.Point(444, 122)
        Me.RampScaleCmboBx2.Name = "RampScaleCmboBx2"
        Me.RampScaleCmboBx2.Size = New System.Drawing.Size(190, 32)
        Me.RampScaleCmboBx2.TabIndex = 227
        '
        'RampScaleLbl2
        '
        Me.RampScaleLbl2.AutoSize = True
        Me.RampScaleLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleLbl2.Location = New System.Drawing.Point(486, 98)
        Me.RampScaleLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampScaleLbl2.Name = "RampScaleLbl2"
        Me.RampScaleLbl2.Size = New System.Drawing.Size(101, 24)
        Me.RampScaleLbl2.TabIndex = 226
        Me.RampScaleLbl2.Text = "Ramp Scale"
        '
        'RampActionCmboBx2
        '
        Me.RampActionCmboBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampActionCmboBx2.FormattingEnabled = True
        Me.RampActionCmboBx2.Items.AddRange(New Object() {"Off", "Startup", "Set Point Change", "Both", "NA"})
        Me.RampActionCmboBx2.Location = New System.Drawing.Point(444, 42)
        Me.RampActionCmboBx2.Name = "RampActionCmboBx2"
        Me.RampActionCmboBx2.Size = New System.Drawing.Size(190, 32)
        Me.RampActionCmboBx2.TabIndex = 225
        '
        'RampLbl2
        '
        Me.RampLbl2.AutoSize = True
        Me.RampLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampLbl2.Location = New System.Drawing.Point(486, 18)
        Me.RampLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampLbl2.Name = "RampLbl2"
        Me.RampLbl2.Size = New System.Drawing.Size(111, 24)
        Me.RampLbl2.TabIndex = 224
        Me.RampLbl2.Text = "Ramp Action"
        '
        'SingleSPCkBx2
        '
        Me.SingleSPCkBx2.AutoSize = True
        Me.SingleSPCkBx2.Location = New System.Drawing.Point(40, 406)
        Me.SingleSPCkBx2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SingleSPCkBx2.Name = "SingleSPCkBx2"
        Me.SingleSPCkBx2.Size = New System.Drawing.Size(205, 26)
        Me.SingleSPCkBx2.TabIndex = 215
        Me.SingleSPCkBx2.Text = "Simple Setpoint Enable"
        Me.SingleSPCkBx2.UseVisualStyleBackColor = True
        '
        'PowerSP2
        '
        Me.PowerSP2.AutoSize = True
        Me.PowerSP2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerSP2.ForeColor = System.Drawing.Color.Black
        Me.PowerSP2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PowerSP2.Location = New System.Drawing.Point(252, 39)
        Me.PowerSP2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PowerSP2.Name = "PowerSP2"
        Me.PowerSP2.Size = New System.Drawing.Size(166, 43)
        Me.PowerSP2.TabIndex = 214
        Me.PowerSP2.Text = "XXXXXXX"
        Me.PowerSP2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Monitor2
        '
        Me.Monitor2.AutoSize = True
        Me.Monitor2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Monitor2.ForeColor = System.Drawing.Color.Black
        Me.Monitor2.Location = New System.Drawing.Point(252, 363)
        Me.Monitor2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Monitor2.Name = "Monitor2"
        Me.Monitor2.Size = New System.Drawing.Size(124, 43)
        Me.Monitor2.TabIndex = 213
        Me.Monitor2.Text = "XXXXX"
        Me.Monitor2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MonitorLbl2
        '
        Me.MonitorLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonitorLbl2.ForeColor = System.Drawing.Color.Black
        Me.MonitorLbl2.Location = New System.Drawing.Point(8, 354)
        Me.MonitorLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MonitorLbl2.Name = "MonitorLbl2"
        Me.MonitorLbl2.Size = New System.Drawing.Size(232, 46)
        Me.MonitorLbl2.TabIndex = 213
        Me.MonitorLbl2.Text = "Secondary Loop"
        Me.MonitorLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CoolPwrLbl2
        '
        Me.CoolPwrLbl2.AutoSize = True
        Me.CoolPwrLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPwrLbl2.ForeColor = System.Drawing.Color.Black
        Me.CoolPwrLbl2.Location = New System.Drawing.Point(94, 200)
        Me.CoolPwrLbl2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPwrLbl2.Name = "CoolPwrLbl2"
        Me.CoolPwrLbl2.Size = New System.Drawing.Size(121, 24)
        Me.CoolPwrLbl2.TabIndex = 212
        Me.CoolPwrLbl2.Text = "Cool Power %"
        Me.CoolPwrLbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPower2
        '
        Me.CoolPower2.AutoSize = True
        Me.CoolPower2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPower2.ForeColor = System.Drawing.Color.Blue
        Me.CoolPower2.Location = New System.Drawing.Point(252, 195)
        Me.CoolPower2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPower2.Name = "CoolPower2"
        Me.CoolPower2.Size = New System.Drawing.Size(124, 43)
        Me.CoolPower2.TabIndex = 213
        Me.CoolPower2.Text = "XXXXX"
        '
        'ControlGrpBx1
        '
        Me.ControlGrpBx1.Controls.Add(Me.RampRateBtn1)
        Me.ControlGrpBx1.Controls.Add(Me.RampRateLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.RampScaleCmboBx1)
        Me.ControlGrpBx1.Controls.Add(Me.RampScaleLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.RampActionCmboBx1)
        Me.ControlGrpBx1.Controls.Add(Me.RampLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.PowerSP1)
        Me.ControlGrpBx1.Controls.Add(Me.ClosedLoopSP1)
        Me.ControlGrpBx1.Controls.Add(Me.SingleSPCkBx1)
        Me.ControlGrpBx1.Controls.Add(Me.CoolPwrLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.CoolPower1)
        Me.ControlGrpBx1.Controls.Add(Me.Monitor1)
        Me.ControlGrpBx1.Controls.Add(Me.SPBtn1)
        Me.ControlGrpBx1.Controls.Add(Me.MonitorLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.Loop1Temp)
        Me.ControlGrpBx1.Controls.Add(Me.HeatPwrLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.Auto1Btn)
        Me.ControlGrpBx1.Controls.Add(Me.Cmode1Label)
        Me.ControlGrpBx1.Controls.Add(Me.Manual1Btn)
        Me.ControlGrpBx1.Controls.Add(Me.Off1Btn)
        Me.ControlGrpBx1.Controls.Add(Me.ControlModeLbl1)
        Me.ControlGrpBx1.Controls.Add(Me.PV1)
        Me.ControlGrpBx1.Controls.Add(Me.Power1)
        Me.ControlGrpBx1.Location = New System.Drawing.Point(10, 15)
        Me.ControlGrpBx1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx1.Name = "ControlGrpBx1"
        Me.ControlGrpBx1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx1.Size = New System.Drawing.Size(644, 446)
        Me.ControlGrpBx1.TabIndex = 215
        Me.ControlGrpBx1.TabStop = False
        Me.ControlGrpBx1.Text = "Control Loop 1"
        '
        'RampRateBtn1
        '
        Me.RampRateBtn1.BackColor = System.Drawing.Color.Gainsboro
        Me.RampRateBtn1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateBtn1.ForeColor = System.Drawing.Color.Black
        Me.RampRateBtn1.Location = New System.Drawing.Point(458, 322)
        Me.RampRateBtn1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RampRateBtn1.Name = "RampRateBtn1"
        Me.RampRateBtn1.Size = New System.Drawing.Size(152, 64)
        Me.RampRateBtn1.TabIndex = 225
        Me.RampRateBtn1.Text = "Ramp Rate"
        Me.RampRateBtn1.UseVisualStyleBackColor = True
        '
        'RampRateLbl1
        '
        Me.RampRateLbl1.AutoSize = True
        Me.RampRateLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateLbl1.ForeColor = System.Drawing.Color.Black
        Me.RampRateLbl1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RampRateLbl1.Location = New System.Drawing.Point(484, 394)
        Me.RampRateLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampRateLbl1.Name = "RampRateLbl1"
        Me.RampRateLbl1.Size = New System.Drawing.Size(111, 43)
        Me.RampRateLbl1.TabIndex = 224
        Me.RampRateLbl1.Text = "XX.XX"
        Me.RampRateLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RampScaleCmboBx1
        '
        Me.RampScaleCmboBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleCmboBx1.FormattingEnabled = True
        Me.RampScaleCmboBx1.Items.AddRange(New Object() {"Hours", "Minutes"})
        Me.RampScaleCmboBx1.Location = New System.Drawing.Point(442, 122)
        Me.RampScaleCmboBx1.Name = "RampScaleCmboBx1"
        Me.RampScaleCmboBx1.Size = New System.Drawing.Size(190, 32)
        Me.RampScaleCmboBx1.TabIndex = 221
        '
        'RampScaleLbl1
        '
        Me.RampScaleLbl1.AutoSize = True
        Me.RampScaleLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleLbl1.Location = New System.Drawing.Point(484, 98)
        Me.RampScaleLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampScaleLbl1.Name = "RampScaleLbl1"
        Me.RampScaleLbl1.Size = New System.Drawing.Size(101, 24)
        Me.RampScaleLbl1.TabIndex = 220
        Me.RampScaleLbl1.Text = "Ramp Scale"
        '
        'RampActionCmboBx1
        '
        Me.RampActionCmboBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampActionCmboBx1.FormattingEnabled = True
        Me.RampActionCmboBx1.Items.AddRange(New Object() {"Off", "Startup", "Set Point Change", "Both"})
        Me.RampActionCmboBx1.Location = New System.Drawing.Point(442, 42)
        Me.RampActionCmboBx1.Name = "RampActionCmboBx1"
        Me.RampActionCmboBx1.Size = New System.Drawing.Size(190, 32)
        Me.RampActionCmboBx1.TabIndex = 219
        '
        'RampLbl1
        '
        Me.RampLbl1.AutoSize = True
        Me.RampLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampLbl1.Location = New System.Drawing.Point(484, 18)
        Me.RampLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampLbl1.Name = "RampLbl1"
        Me.RampLbl1.Size = New System.Drawing.Size(111, 24)
        Me.RampLbl1.TabIndex = 218
        Me.RampLbl1.Text = "Ramp Action"
        '
        'PowerSP1
        '
        Me.PowerSP1.AutoSize = True
        Me.PowerSP1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerSP1.ForeColor = System.Drawing.Color.Black
        Me.PowerSP1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PowerSP1.Location = New System.Drawing.Point(252, 3)
        Me.PowerSP1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PowerSP1.Name = "PowerSP1"
        Me.PowerSP1.Size = New System.Drawing.Size(166, 43)
        Me.PowerSP1.TabIndex = 215
        Me.PowerSP1.Text = "XXXXXXX"
        Me.PowerSP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClosedLoopSP1
        '
        Me.ClosedLoopSP1.AutoSize = True
        Me.ClosedLoopSP1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClosedLoopSP1.ForeColor = System.Drawing.Color.Black
        Me.ClosedLoopSP1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClosedLoopSP1.Location = New System.Drawing.Point(252, 46)
        Me.ClosedLoopSP1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ClosedLoopSP1.Name = "ClosedLoopSP1"
        Me.ClosedLoopSP1.Size = New System.Drawing.Size(164, 37)
        Me.ClosedLoopSP1.TabIndex = 216
        Me.ClosedLoopSP1.Text = "XXXXXXX"
        Me.ClosedLoopSP1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SingleSPCkBx1
        '
        Me.SingleSPCkBx1.AutoSize = True
        Me.SingleSPCkBx1.Location = New System.Drawing.Point(40, 406)
        Me.SingleSPCkBx1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SingleSPCkBx1.Name = "SingleSPCkBx1"
        Me.SingleSPCkBx1.Size = New System.Drawing.Size(205, 26)
        Me.SingleSPCkBx1.TabIndex = 214
        Me.SingleSPCkBx1.Text = "Simple Setpoint Enable"
        Me.SingleSPCkBx1.UseVisualStyleBackColor = True
        '
        'CoolPwrLbl1
        '
        Me.CoolPwrLbl1.AutoSize = True
        Me.CoolPwrLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPwrLbl1.ForeColor = System.Drawing.Color.Black
        Me.CoolPwrLbl1.Location = New System.Drawing.Point(94, 200)
        Me.CoolPwrLbl1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPwrLbl1.Name = "CoolPwrLbl1"
        Me.CoolPwrLbl1.Size = New System.Drawing.Size(121, 24)
        Me.CoolPwrLbl1.TabIndex = 211
        Me.CoolPwrLbl1.Text = "Cool Power %"
        Me.CoolPwrLbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPower1
        '
        Me.CoolPower1.AutoSize = True
        Me.CoolPower1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPower1.ForeColor = System.Drawing.Color.Blue
        Me.CoolPower1.Location = New System.Drawing.Point(252, 195)
        Me.CoolPower1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPower1.Name = "CoolPower1"
        Me.CoolPower1.Size = New System.Drawing.Size(124, 43)
        Me.CoolPower1.TabIndex = 212
        Me.CoolPower1.Text = "XXXXX"
        '
        'ControlGrpBx3
        '
        Me.ControlGrpBx3.Controls.Add(Me.RampRateBtn3)
        Me.ControlGrpBx3.Controls.Add(Me.RampRateLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.RampScaleCmboBx3)
        Me.ControlGrpBx3.Controls.Add(Me.Label7)
        Me.ControlGrpBx3.Controls.Add(Me.RampActionCmboBx3)
        Me.ControlGrpBx3.Controls.Add(Me.RampLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.PowerSP3)
        Me.ControlGrpBx3.Controls.Add(Me.CoolPwrLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.CoolPower3)
        Me.ControlGrpBx3.Controls.Add(Me.SPBtn3)
        Me.ControlGrpBx3.Controls.Add(Me.Loop3Temp)
        Me.ControlGrpBx3.Controls.Add(Me.HeatPwrLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.ClosedLoopSP3)
        Me.ControlGrpBx3.Controls.Add(Me.Auto3Btn)
        Me.ControlGrpBx3.Controls.Add(Me.CMode3Label)
        Me.ControlGrpBx3.Controls.Add(Me.Manual3Btn)
        Me.ControlGrpBx3.Controls.Add(Me.OffBtn3)
        Me.ControlGrpBx3.Controls.Add(Me.ControlModeLbl3)
        Me.ControlGrpBx3.Controls.Add(Me.PV3)
        Me.ControlGrpBx3.Controls.Add(Me.Power3)
        Me.ControlGrpBx3.Location = New System.Drawing.Point(10, 470)
        Me.ControlGrpBx3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx3.Name = "ControlGrpBx3"
        Me.ControlGrpBx3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx3.Size = New System.Drawing.Size(644, 444)
        Me.ControlGrpBx3.TabIndex = 216
        Me.ControlGrpBx3.TabStop = False
        Me.ControlGrpBx3.Text = "Control Loop 3"
        '
        'RampRateBtn3
        '
        Me.RampRateBtn3.BackColor = System.Drawing.Color.Gainsboro
        Me.RampRateBtn3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateBtn3.ForeColor = System.Drawing.Color.Black
        Me.RampRateBtn3.Location = New System.Drawing.Point(458, 322)
        Me.RampRateBtn3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RampRateBtn3.Name = "RampRateBtn3"
        Me.RampRateBtn3.Size = New System.Drawing.Size(152, 64)
        Me.RampRateBtn3.TabIndex = 233
        Me.RampRateBtn3.Text = "Ramp Rate"
        Me.RampRateBtn3.UseVisualStyleBackColor = True
        '
        'RampRateLbl3
        '
        Me.RampRateLbl3.AutoSize = True
        Me.RampRateLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateLbl3.ForeColor = System.Drawing.Color.Black
        Me.RampRateLbl3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RampRateLbl3.Location = New System.Drawing.Point(484, 394)
        Me.RampRateLbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampRateLbl3.Name = "RampRateLbl3"
        Me.RampRateLbl3.Size = New System.Drawing.Size(111, 43)
        Me.RampRateLbl3.TabIndex = 232
        Me.RampRateLbl3.Text = "XX.XX"
        Me.RampRateLbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RampScaleCmboBx3
        '
        Me.RampScaleCmboBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleCmboBx3.FormattingEnabled = True
        Me.RampScaleCmboBx3.Items.AddRange(New Object() {"Hours", "Minutes"})
        Me.RampScaleCmboBx3.Location = New System.Drawing.Point(442, 122)
        Me.RampScaleCmboBx3.Name = "RampScaleCmboBx3"
        Me.RampScaleCmboBx3.Size = New System.Drawing.Size(190, 32)
        Me.RampScaleCmboBx3.TabIndex = 227
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(484, 98)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 25)
        Me.Label7.TabIndex = 226
        Me.Label7.Text = "Ramp Scale"
        '
        'RampActionCmboBx3
        '
        Me.RampActionCmboBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampActionCmboBx3.FormattingEnabled = True
        Me.RampActionCmboBx3.Items.AddRange(New Object() {"Off", "Startup", "Set Point Change", "Both"})
        Me.RampActionCmboBx3.Location = New System.Drawing.Point(442, 42)
        Me.RampActionCmboBx3.Name = "RampActionCmboBx3"
        Me.RampActionCmboBx3.Size = New System.Drawing.Size(190, 32)
        Me.RampActionCmboBx3.TabIndex = 225
        '
        'RampLbl3
        '
        Me.RampLbl3.AutoSize = True
        Me.RampLbl3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampLbl3.Location = New System.Drawing.Point(484, 18)
        Me.RampLbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampLbl3.Name = "RampLbl3"
        Me.RampLbl3.Size = New System.Drawing.Size(115, 25)
        Me.RampLbl3.TabIndex = 224
        Me.RampLbl3.Text = "Ramp Action"
        '
        'PowerSP3
        '
        Me.PowerSP3.AutoSize = True
        Me.PowerSP3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerSP3.ForeColor = System.Drawing.Color.Black
        Me.PowerSP3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PowerSP3.Location = New System.Drawing.Point(252, 48)
        Me.PowerSP3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PowerSP3.Name = "PowerSP3"
        Me.PowerSP3.Size = New System.Drawing.Size(124, 43)
        Me.PowerSP3.TabIndex = 214
        Me.PowerSP3.Text = "XXXXX"
        Me.PowerSP3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPwrLbl3
        '
        Me.CoolPwrLbl3.AutoSize = True
        Me.CoolPwrLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPwrLbl3.ForeColor = System.Drawing.Color.Black
        Me.CoolPwrLbl3.Location = New System.Drawing.Point(94, 200)
        Me.CoolPwrLbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPwrLbl3.Name = "CoolPwrLbl3"
        Me.CoolPwrLbl3.Size = New System.Drawing.Size(121, 24)
        Me.CoolPwrLbl3.TabIndex = 211
        Me.CoolPwrLbl3.Text = "Cool Power %"
        Me.CoolPwrLbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPower3
        '
        Me.CoolPower3.AutoSize = True
        Me.CoolPower3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPower3.ForeColor = System.Drawing.Color.Blue
        Me.CoolPower3.Location = New System.Drawing.Point(252, 195)
        Me.CoolPower3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPower3.Name = "CoolPower3"
        Me.CoolPower3.Size = New System.Drawing.Size(124, 43)
        Me.CoolPower3.TabIndex = 212
        Me.CoolPower3.Text = "XXXXX"
        '
        'SPBtn3
        '
        Me.SPBtn3.BackColor = System.Drawing.Color.Gainsboro
        Me.SPBtn3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPBtn3.ForeColor = System.Drawing.Color.Black
        Me.SPBtn3.Location = New System.Drawing.Point(64, 28)
        Me.SPBtn3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SPBtn3.Name = "SPBtn3"
        Me.SPBtn3.Size = New System.Drawing.Size(152, 64)
        Me.SPBtn3.TabIndex = 210
        Me.SPBtn3.Text = "Setpoint"
        Me.SPBtn3.UseVisualStyleBackColor = True
        '
        'Loop3Temp
        '
        Me.Loop3Temp.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loop3Temp.ForeColor = System.Drawing.Color.Black
        Me.Loop3Temp.Location = New System.Drawing.Point(80, 98)
        Me.Loop3Temp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Loop3Temp.Name = "Loop3Temp"
        Me.Loop3Temp.Size = New System.Drawing.Size(136, 38)
        Me.Loop3Temp.TabIndex = 174
        Me.Loop3Temp.Text = "Zone 1 Temp"
        Me.Loop3Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeatPwrLbl3
        '
        Me.HeatPwrLbl3.AutoSize = True
        Me.HeatPwrLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeatPwrLbl3.ForeColor = System.Drawing.Color.Black
        Me.HeatPwrLbl3.Location = New System.Drawing.Point(94, 153)
        Me.HeatPwrLbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeatPwrLbl3.Name = "HeatPwrLbl3"
        Me.HeatPwrLbl3.Size = New System.Drawing.Size(119, 24)
        Me.HeatPwrLbl3.TabIndex = 175
        Me.HeatPwrLbl3.Text = "Heat Power %"
        Me.HeatPwrLbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClosedLoopSP3
        '
        Me.ClosedLoopSP3.AutoSize = True
        Me.ClosedLoopSP3.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClosedLoopSP3.ForeColor = System.Drawing.Color.Black
        Me.ClosedLoopSP3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClosedLoopSP3.Location = New System.Drawing.Point(252, 42)
        Me.ClosedLoopSP3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ClosedLoopSP3.Name = "ClosedLoopSP3"
        Me.ClosedLoopSP3.Size = New System.Drawing.Size(122, 37)
        Me.ClosedLoopSP3.TabIndex = 203
        Me.ClosedLoopSP3.Text = "XXXXX"
        Me.ClosedLoopSP3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Auto3Btn
        '
        Me.Auto3Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Auto3Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auto3Btn.ForeColor = System.Drawing.Color.Black
        Me.Auto3Btn.Location = New System.Drawing.Point(14, 240)
        Me.Auto3Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Auto3Btn.Name = "Auto3Btn"
        Me.Auto3Btn.Size = New System.Drawing.Size(152, 64)
        Me.Auto3Btn.TabIndex = 205
        Me.Auto3Btn.Text = "AUTO"
        Me.Auto3Btn.UseVisualStyleBackColor = True
        '
        'CMode3Label
        '
        Me.CMode3Label.AutoSize = True
        Me.CMode3Label.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMode3Label.ForeColor = System.Drawing.Color.Black
        Me.CMode3Label.Location = New System.Drawing.Point(252, 322)
        Me.CMode3Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CMode3Label.Name = "CMode3Label"
        Me.CMode3Label.Size = New System.Drawing.Size(94, 43)
        Me.CMode3Label.TabIndex = 204
        Me.CMode3Label.Text = "Error"
        Me.CMode3Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Manual3Btn
        '
        Me.Manual3Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Manual3Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual3Btn.ForeColor = System.Drawing.Color.Black
        Me.Manual3Btn.Location = New System.Drawing.Point(174, 240)
        Me.Manual3Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Manual3Btn.Name = "Manual3Btn"
        Me.Manual3Btn.Size = New System.Drawing.Size(152, 64)
        Me.Manual3Btn.TabIndex = 208
        Me.Manual3Btn.Text = "MANUAL"
        Me.Manual3Btn.UseVisualStyleBackColor = True
        '
        'OffBtn3
        '
        Me.OffBtn3.BackColor = System.Drawing.Color.Gainsboro
        Me.OffBtn3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffBtn3.ForeColor = System.Drawing.Color.Black
        Me.OffBtn3.Location = New System.Drawing.Point(334, 240)
        Me.OffBtn3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OffBtn3.Name = "OffBtn3"
        Me.OffBtn3.Size = New System.Drawing.Size(152, 64)
        Me.OffBtn3.TabIndex = 207
        Me.OffBtn3.Text = "OFF"
        Me.OffBtn3.UseVisualStyleBackColor = True
        '
        'ControlModeLbl3
        '
        Me.ControlModeLbl3.AutoSize = True
        Me.ControlModeLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlModeLbl3.ForeColor = System.Drawing.Color.Black
        Me.ControlModeLbl3.Location = New System.Drawing.Point(30, 328)
        Me.ControlModeLbl3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlModeLbl3.Name = "ControlModeLbl3"
        Me.ControlModeLbl3.Size = New System.Drawing.Size(189, 24)
        Me.ControlModeLbl3.TabIndex = 176
        Me.ControlModeLbl3.Text = "Current Control Mode"
        Me.ControlModeLbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PV3
        '
        Me.PV3.AutoSize = True
        Me.PV3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV3.ForeColor = System.Drawing.Color.Black
        Me.PV3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PV3.Location = New System.Drawing.Point(252, 94)
        Me.PV3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PV3.Name = "PV3"
        Me.PV3.Size = New System.Drawing.Size(124, 43)
        Me.PV3.TabIndex = 202
        Me.PV3.Text = "XXXXX"
        Me.PV3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Power3
        '
        Me.Power3.AutoSize = True
        Me.Power3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Power3.ForeColor = System.Drawing.Color.OrangeRed
        Me.Power3.Location = New System.Drawing.Point(252, 147)
        Me.Power3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Power3.Name = "Power3"
        Me.Power3.Size = New System.Drawing.Size(124, 43)
        Me.Power3.TabIndex = 206
        Me.Power3.Text = "XXXXX"
        '
        'ControlGrpBx4
        '
        Me.ControlGrpBx4.Controls.Add(Me.RampRateBtn4)
        Me.ControlGrpBx4.Controls.Add(Me.RampRateLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.RampScaleCmboBx4)
        Me.ControlGrpBx4.Controls.Add(Me.Label10)
        Me.ControlGrpBx4.Controls.Add(Me.RampActionCmboBx4)
        Me.ControlGrpBx4.Controls.Add(Me.RampLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.PowerSP4)
        Me.ControlGrpBx4.Controls.Add(Me.CoolPwrLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.CoolPower4)
        Me.ControlGrpBx4.Controls.Add(Me.SPBtn4)
        Me.ControlGrpBx4.Controls.Add(Me.Loop4Temp)
        Me.ControlGrpBx4.Controls.Add(Me.HeatPwrLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.ClosedLoopSP4)
        Me.ControlGrpBx4.Controls.Add(Me.Auto4Btn)
        Me.ControlGrpBx4.Controls.Add(Me.CMode4Label)
        Me.ControlGrpBx4.Controls.Add(Me.Manual4Btn)
        Me.ControlGrpBx4.Controls.Add(Me.OffBtn4)
        Me.ControlGrpBx4.Controls.Add(Me.ControlModeLbl4)
        Me.ControlGrpBx4.Controls.Add(Me.PV4)
        Me.ControlGrpBx4.Controls.Add(Me.Power4)
        Me.ControlGrpBx4.Location = New System.Drawing.Point(663, 470)
        Me.ControlGrpBx4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx4.Name = "ControlGrpBx4"
        Me.ControlGrpBx4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ControlGrpBx4.Size = New System.Drawing.Size(644, 444)
        Me.ControlGrpBx4.TabIndex = 217
        Me.ControlGrpBx4.TabStop = False
        Me.ControlGrpBx4.Text = "Control Loop 4"
        '
        'RampRateBtn4
        '
        Me.RampRateBtn4.BackColor = System.Drawing.Color.Gainsboro
        Me.RampRateBtn4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateBtn4.ForeColor = System.Drawing.Color.Black
        Me.RampRateBtn4.Location = New System.Drawing.Point(458, 322)
        Me.RampRateBtn4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RampRateBtn4.Name = "RampRateBtn4"
        Me.RampRateBtn4.Size = New System.Drawing.Size(152, 64)
        Me.RampRateBtn4.TabIndex = 231
        Me.RampRateBtn4.Text = "Ramp Rate"
        Me.RampRateBtn4.UseVisualStyleBackColor = True
        '
        'RampRateLbl4
        '
        Me.RampRateLbl4.AutoSize = True
        Me.RampRateLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampRateLbl4.ForeColor = System.Drawing.Color.Black
        Me.RampRateLbl4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.RampRateLbl4.Location = New System.Drawing.Point(484, 394)
        Me.RampRateLbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampRateLbl4.Name = "RampRateLbl4"
        Me.RampRateLbl4.Size = New System.Drawing.Size(111, 43)
        Me.RampRateLbl4.TabIndex = 230
        Me.RampRateLbl4.Text = "XX.XX"
        Me.RampRateLbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RampScaleCmboBx4
        '
        Me.RampScaleCmboBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampScaleCmboBx4.FormattingEnabled = True
        Me.RampScaleCmboBx4.Items.AddRange(New Object() {"Hours", "Minutes"})
        Me.RampScaleCmboBx4.Location = New System.Drawing.Point(444, 122)
        Me.RampScaleCmboBx4.Name = "RampScaleCmboBx4"
        Me.RampScaleCmboBx4.Size = New System.Drawing.Size(190, 32)
        Me.RampScaleCmboBx4.TabIndex = 227
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(486, 98)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, 24)
        Me.Label10.TabIndex = 226
        Me.Label10.Text = "Ramp Scale"
        '
        'RampActionCmboBx4
        '
        Me.RampActionCmboBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampActionCmboBx4.FormattingEnabled = True
        Me.RampActionCmboBx4.Items.AddRange(New Object() {"Off", "Startup", "Set Point Change", "Both"})
        Me.RampActionCmboBx4.Location = New System.Drawing.Point(444, 42)
        Me.RampActionCmboBx4.Name = "RampActionCmboBx4"
        Me.RampActionCmboBx4.Size = New System.Drawing.Size(190, 32)
        Me.RampActionCmboBx4.TabIndex = 225
        '
        'RampLbl4
        '
        Me.RampLbl4.AutoSize = True
        Me.RampLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RampLbl4.Location = New System.Drawing.Point(486, 18)
        Me.RampLbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.RampLbl4.Name = "RampLbl4"
        Me.RampLbl4.Size = New System.Drawing.Size(111, 24)
        Me.RampLbl4.TabIndex = 224
        Me.RampLbl4.Text = "Ramp Action"
        '
        'PowerSP4
        '
        Me.PowerSP4.AutoSize = True
        Me.PowerSP4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PowerSP4.ForeColor = System.Drawing.Color.Black
        Me.PowerSP4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PowerSP4.Location = New System.Drawing.Point(252, 40)
        Me.PowerSP4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PowerSP4.Name = "PowerSP4"
        Me.PowerSP4.Size = New System.Drawing.Size(124, 43)
        Me.PowerSP4.TabIndex = 214
        Me.PowerSP4.Text = "XXXXX"
        Me.PowerSP4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPwrLbl4
        '
        Me.CoolPwrLbl4.AutoSize = True
        Me.CoolPwrLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPwrLbl4.ForeColor = System.Drawing.Color.Black
        Me.CoolPwrLbl4.Location = New System.Drawing.Point(94, 200)
        Me.CoolPwrLbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPwrLbl4.Name = "CoolPwrLbl4"
        Me.CoolPwrLbl4.Size = New System.Drawing.Size(121, 24)
        Me.CoolPwrLbl4.TabIndex = 211
        Me.CoolPwrLbl4.Text = "Cool Power %"
        Me.CoolPwrLbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CoolPower4
        '
        Me.CoolPower4.AutoSize = True
        Me.CoolPower4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoolPower4.ForeColor = System.Drawing.Color.Blue
        Me.CoolPower4.Location = New System.Drawing.Point(252, 195)
        Me.CoolPower4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CoolPower4.Name = "CoolPower4"
        Me.CoolPower4.Size = New System.Drawing.Size(124, 43)
        Me.CoolPower4.TabIndex = 212
        Me.CoolPower4.Text = "XXXXX"
        '
        'SPBtn4
        '
        Me.SPBtn4.BackColor = System.Drawing.Color.Gainsboro
        Me.SPBtn4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SPBtn4.ForeColor = System.Drawing.Color.Black
        Me.SPBtn4.Location = New System.Drawing.Point(64, 28)
        Me.SPBtn4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SPBtn4.Name = "SPBtn4"
        Me.SPBtn4.Size = New System.Drawing.Size(152, 64)
        Me.SPBtn4.TabIndex = 210
        Me.SPBtn4.Text = "Setpoint"
        Me.SPBtn4.UseVisualStyleBackColor = True
        '
        'Loop4Temp
        '
        Me.Loop4Temp.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loop4Temp.ForeColor = System.Drawing.Color.Black
        Me.Loop4Temp.Location = New System.Drawing.Point(80, 98)
        Me.Loop4Temp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Loop4Temp.Name = "Loop4Temp"
        Me.Loop4Temp.Size = New System.Drawing.Size(136, 38)
        Me.Loop4Temp.TabIndex = 174
        Me.Loop4Temp.Text = "Zone 1 Temp"
        Me.Loop4Temp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HeatPwrLbl4
        '
        Me.HeatPwrLbl4.AutoSize = True
        Me.HeatPwrLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeatPwrLbl4.ForeColor = System.Drawing.Color.Black
        Me.HeatPwrLbl4.Location = New System.Drawing.Point(94, 153)
        Me.HeatPwrLbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.HeatPwrLbl4.Name = "HeatPwrLbl4"
        Me.HeatPwrLbl4.Size = New System.Drawing.Size(119, 24)
        Me.HeatPwrLbl4.TabIndex = 175
        Me.HeatPwrLbl4.Text = "Heat Power %"
        Me.HeatPwrLbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClosedLoopSP4
        '
        Me.ClosedLoopSP4.AutoSize = True
        Me.ClosedLoopSP4.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClosedLoopSP4.ForeColor = System.Drawing.Color.Black
        Me.ClosedLoopSP4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClosedLoopSP4.Location = New System.Drawing.Point(252, 42)
        Me.ClosedLoopSP4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ClosedLoopSP4.Name = "ClosedLoopSP4"
        Me.ClosedLoopSP4.Size = New System.Drawing.Size(122, 37)
        Me.ClosedLoopSP4.TabIndex = 203
        Me.ClosedLoopSP4.Text = "XXXXX"
        Me.ClosedLoopSP4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Auto4Btn
        '
        Me.Auto4Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Auto4Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Auto4Btn.ForeColor = System.Drawing.Color.Black
        Me.Auto4Btn.Location = New System.Drawing.Point(14, 240)
        Me.Auto4Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Auto4Btn.Name = "Auto4Btn"
        Me.Auto4Btn.Size = New System.Drawing.Size(152, 64)
        Me.Auto4Btn.TabIndex = 205
        Me.Auto4Btn.Text = "AUTO"
        Me.Auto4Btn.UseVisualStyleBackColor = True
        '
        'CMode4Label
        '
        Me.CMode4Label.AutoSize = True
        Me.CMode4Label.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMode4Label.ForeColor = System.Drawing.Color.Black
        Me.CMode4Label.Location = New System.Drawing.Point(252, 322)
        Me.CMode4Label.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.CMode4Label.Name = "CMode4Label"
        Me.CMode4Label.Size = New System.Drawing.Size(94, 43)
        Me.CMode4Label.TabIndex = 204
        Me.CMode4Label.Text = "Error"
        Me.CMode4Label.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Manual4Btn
        '
        Me.Manual4Btn.BackColor = System.Drawing.Color.Gainsboro
        Me.Manual4Btn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Manual4Btn.ForeColor = System.Drawing.Color.Black
        Me.Manual4Btn.Location = New System.Drawing.Point(174, 240)
        Me.Manual4Btn.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Manual4Btn.Name = "Manual4Btn"
        Me.Manual4Btn.Size = New System.Drawing.Size(152, 64)
        Me.Manual4Btn.TabIndex = 208
        Me.Manual4Btn.Text = "MANUAL"
        Me.Manual4Btn.UseVisualStyleBackColor = True
        '
        'OffBtn4
        '
        Me.OffBtn4.BackColor = System.Drawing.Color.Gainsboro
        Me.OffBtn4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffBtn4.ForeColor = System.Drawing.Color.Black
        Me.OffBtn4.Location = New System.Drawing.Point(334, 240)
        Me.OffBtn4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.OffBtn4.Name = "OffBtn4"
        Me.OffBtn4.Size = New System.Drawing.Size(152, 64)
        Me.OffBtn4.TabIndex = 207
        Me.OffBtn4.Text = "OFF"
        Me.OffBtn4.UseVisualStyleBackColor = True
        '
        'ControlModeLbl4
        '
        Me.ControlModeLbl4.AutoSize = True
        Me.ControlModeLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlModeLbl4.ForeColor = System.Drawing.Color.Black
        Me.ControlModeLbl4.Location = New System.Drawing.Point(30, 328)
        Me.ControlModeLbl4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ControlModeLbl4.Name = "ControlModeLbl4"
        Me.ControlModeLbl4.Size = New System.Drawing.Size(189, 24)
        Me.ControlModeLbl4.TabIndex = 176
        Me.ControlModeLbl4.Text = "Current Control Mode"
        Me.ControlModeLbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PV4
        '
        Me.PV4.AutoSize = True
        Me.PV4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV4.ForeColor = System.Drawing.Color.Black
        Me.PV4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.PV4.Location = New System.Drawing.Point(252, 94)
        Me.PV4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PV4.Name = "PV4"
        Me.PV4.Size = New System.Drawing.Size(124, 43)
        Me.PV4.TabIndex = 202
        Me.PV4.Text = "XXXXX"
        Me.PV4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Power4
        '
        Me.Power4.AutoSize = True
        Me.Power4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Power4.ForeColor = System.Drawing.Color.OrangeRed
        Me.Power4.Location = New System.Drawing.Point(252, 147)
        Me.Power4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Power4.Name = "Power4"
        Me.Power4.Size = New System.Drawing.Size(124, 43)
        Me.Power4.TabIndex = 206
        Me.Power4.Text = "XXXXX"
        '
        'Control1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(144.0!, 144.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1347, 1026)
        Me.Controls.Add(Me.ControlGrpBx4)
        Me.Controls.Add(Me.ControlGrpBx3)
        Me.Controls.Add(Me.ControlGrpBx1)
        Me.Controls.Add(Me.ControlGrpBx2)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Control1"
        Me.Text = "Control"
        Me.ControlGrpBx2.ResumeLayout(False)
        Me.ControlGrpBx2.PerformLayout()
        Me.ControlGrpBx1.ResumeLayout(False)
        Me.ControlGrpBx1.PerformLayout()
        Me.ControlGrpBx3.ResumeLayout(False)
        Me.ControlGrpBx3.PerformLayout()
        Me.ControlGrpBx4.ResumeLayout(False)
        Me.ControlGrpBx4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
