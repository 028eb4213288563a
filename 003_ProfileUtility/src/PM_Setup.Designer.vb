Partial Class PM_Setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PM_Setup))
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.AlarmText4 = New System.Windows.Forms.TextBox()
        Me.AlarmText3 = New System.Windows.Forms.TextBox()
        Me.AlarmText2 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.AlarmText1 = New System.Windows.Forms.TextBox()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.AlarmButton4 = New System.Windows.Forms.Button()
        Me.AlarmButton3 = New System.Windows.Forms.Button()
        Me.AlarmButton2 = New System.Windows.Forms.Button()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.AlarmButton1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.AlarmLbl = New System.Windows.Forms.Label()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.SensorPage = New System.Windows.Forms.TabPage()
        Me.UnitsTxBx2 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.InputScaleLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.ProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.LimitBtn1 = New System.Windows.Forms.Button()
        Me.LimitTxBx1 = New System.Windows.Forms.TextBox()
        Me.NameTxBx2 = New System.Windows.Forms.TextBox()
        Me.NameTxBx1 = New System.Windows.Forms.TextBox()
        Me.LoopCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.SensorPresentBtn2 = New System.Windows.Forms.Button()
        Me.SensorPresentBtn1 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LoopCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.Comms = New System.Windows.Forms.TabPage()
        Me.RUIInfoLbl = New System.Windows.Forms.Label()
        Me.RuiNameLbl = New System.Windows.Forms.Label()
        Me.RuiNameLstBx = New System.Windows.Forms.ListBox()
        Me.OffsetLbl = New System.Windows.Forms.Label()
        Me.OffsetLstBx = New System.Windows.Forms.ListBox()
        Me.RuiCkBx = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IPAddressLstBx = New System.Windows.Forms.ListBox()
        Me.CheckLbl = New System.Windows.Forms.Label()
        Me.ConnectLbl = New System.Windows.Forms.Label()
        Me.OrLbl = New System.Windows.Forms.Label()
        Me.ThumbsUpPxBx = New System.Windows.Forms.PictureBox()
        Me.ScanLbl1 = New System.Windows.Forms.Label()
        Me.ScanProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ScanBtn = New System.Windows.Forms.Button()
        Me.IPLabelGrpBx = New System.Windows.Forms.GroupBox()
        Me.IPLbl6 = New System.Windows.Forms.Label()
        Me.IPLbl5 = New System.Windows.Forms.Label()
        Me.IPLbl4 = New System.Windows.Forms.Label()
        Me.IPLbl3 = New System.Windows.Forms.Label()
        Me.IPlbl2 = New System.Windows.Forms.Label()
        Me.IPLbl1 = New System.Windows.Forms.Label()
        Me.IpInfoLbl = New System.Windows.Forms.Label()
        Me.IPNoteLbl = New System.Windows.Forms.Label()
        Me.ModbusRTUCkBx = New System.Windows.Forms.CheckBox()
        Me.CommsTitle = New System.Windows.Forms.Label()
        Me.BaudRateCmboBx = New System.Windows.Forms.ComboBox()
        Me.SerialTitleLbl = New System.Windows.Forms.Label()
        Me.PCComLbl = New System.Windows.Forms.Label()
        Me.PortCmboBx = New System.Windows.Forms.ComboBox()
        Me.BaudRateLbl = New System.Windows.Forms.Label()
        Me.NetworkAddrBtn = New System.Windows.Forms.Button()
        Me.AddressLbl = New System.Windows.Forms.Label()
        Me.NetworkAddr = New System.Windows.Forms.Label()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.IPaddressBtn = New System.Windows.Forms.Button()
        Me.IPLabel0 = New System.Windows.Forms.Label()
        Me.IPLabel = New System.Windows.Forms.Label()
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.NameTxtBx = New System.Windows.Forms.TextBox()
        Me.F4TNamelbl = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.EditLbl = New System.Windows.Forms.Label()
        Me.EventsPage.SuspendLayout()
        Me.SensorPage.SuspendLayout()
        Me.Comms.SuspendLayout()
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.IPLabelGrpBx.SuspendLayout()
        Me.SetupTab.SuspendLayout()
        Me.SuspendLayout()
        '
        'EventsPage
        '
        Me.EventsPage.BackColor = System.Drawing.SystemColors.Control
        Me.EventsPage.Controls.Add(Me.ReadOnly2)
        Me.EventsPage.Controls.Add(Me.ReadOnly1)
        Me.EventsPage.Controls.Add(Me.AlarmText4)
        Me.EventsPage.Controls.Add(Me.AlarmText3)
        Me.EventsPage.Controls.Add(Me.AlarmText2)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.AlarmText1)
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.AlarmButton4)
        Me.EventsPage.Controls.Add(Me.AlarmButton3)
        Me.EventsPage.Controls.Add(Me.AlarmButton2)
        Me.EventsPage.Controls.Add(Me.OutButton2)
        Me.EventsPage.Controls.Add(Me.AlarmButton1)
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.AlarmLbl)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventsPage.Location = New System.Drawing.Point(4, 35)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.EventsPage.Size = New System.Drawing.Size(952, 541)
        Me.EventsPage.TabIndex = 1
        Me.EventsPage.Text = "Events/Alarms"
        '
        'ReadOnly2
        '
        Me.ReadOnly2.AutoSize = True
        Me.ReadOnly2.Checked = True
        Me.ReadOnly2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReadOnly2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly2.Location = New System.Drawing.Point(324, 121)
        Me.ReadOnly2.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(114, 30)
        Me.ReadOnly2.TabIndex = 231
        Me.ReadOnly2.Text = "Read Only"
        Me.ReadOnly2.UseVisualStyleBackColor = True
        '
        'ReadOnly1
        '
        Me.ReadOnly1.AutoSize = True
        Me.ReadOnly1.Checked = True
        Me.ReadOnly1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ReadOnly1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly1.Location = New System.Drawing.Point(324, 62)
        Me.ReadOnly1.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(114, 30)
        Me.ReadOnly1.TabIndex = 230
        Me.ReadOnly1.Text = "Read Only"
        Me.ReadOnly1.UseVisualStyleBackColor = True
        '
        'AlarmText4
        '
        Me.AlarmText4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText4.Location = New System.Drawing.Point(524, 224)
        Me.AlarmText4.MaxLength = 16
        Me.AlarmText4.Multiline = True
        Me.AlarmText4.Name = "AlarmText4"
        Me.AlarmText4.Size = New System.Drawing.Size(113, 51)
        Me.AlarmText4.TabIndex = 220
        Me.AlarmText4.Text = "Alarm 4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.AlarmText4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmText3
        '
        Me.AlarmText3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText3.Location = New System.Drawing.Point(524, 166)
        Me.AlarmText3.MaxLength = 16
        Me.AlarmText3.Multiline = True
        Me.AlarmText3.Name = "AlarmText3"
        Me.AlarmText3.Size = New System.Drawing.Size(113, 51)
        Me.AlarmText3.TabIndex = 218
        Me.AlarmText3.Text = "Alarm 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.AlarmText3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmText2
        '
        Me.AlarmText2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText2.Location = New System.Drawing.Point(524, 108)
        Me.AlarmText2.MaxLength = 16
        Me.AlarmText2.Multiline = True
        Me.AlarmText2.Name = "AlarmText2"
        Me.AlarmText2.Size = New System.Drawing.Size(113, 51)
        Me.AlarmText2.TabIndex = 216
        Me.AlarmText2.Text = "Alarm 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.AlarmText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText2
        '
        Me.EventText2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText2.Location = New System.Drawing.Point(65, 108)
        Me.EventText2.MaxLength = 16
        Me.EventText2.Multiline = True
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(113, 51)
        Me.EventText2.TabIndex = 202
        Me.EventText2.Text = "Event 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmText1
        '
        Me.AlarmText1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText1.Location = New System.Drawing.Point(524, 50)
        Me.AlarmText1.MaxLength = 16
        Me.AlarmText1.Multiline = True
        Me.AlarmText1.Name = "AlarmText1"
        Me.AlarmText1.Size = New System.Drawing.Size(113, 51)
        Me.AlarmText1.TabIndex = 199
        Me.AlarmText1.Text = "Alarm 1"
        Me.AlarmText1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText1
        '
        Me.EventText1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText1.Location = New System.Drawing.Point(65, 50)
        Me.EventText1.MaxLength = 16
        Me.EventText1.Multiline = True
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(113, 51)
        Me.EventText1.TabIndex = 198
        Me.EventText1.Text = "Event 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmButton4
        '
        Me.AlarmButton4.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton4.Location = New System.Drawing.Point(644, 224)
        Me.AlarmButton4.Name = "AlarmButton4"
        Me.AlarmButton4.Size = New System.Drawing.Size(122, 51)
        Me.AlarmButton4.TabIndex = 221
        Me.AlarmButton4.Text = "Not Used"
        Me.AlarmButton4.UseVisualStyleBackColor = True
        '
        'AlarmButton3
        '
        Me.AlarmButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton3.Location = New System.Drawing.Point(644, 166)
        Me.AlarmButton3.Name = "AlarmButton3"
        Me.AlarmButton3.Size = New System.Drawing.Size(122, 51)
        Me.AlarmButton3.TabIndex = 219
        Me.AlarmButton3.Text = "Not Used"
        Me.AlarmButton3.UseVisualStyleBackColor = True
        '
        'AlarmButton2
        '
        Me.AlarmButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton2.Location = New System.Drawing.Point(644, 108)
        Me.AlarmButton2.Name = "AlarmButton2"
        Me.AlarmButton2.Size = New System.Drawing.Size(122, 51)
        Me.AlarmButton2.TabIndex = 217
        Me.AlarmButton2.Text = "Not Used"
        Me.AlarmButton2.UseVisualStyleBackColor = True
        '
        'OutButton2
        '
        Me.OutButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton2.Location = New System.Drawing.Point(185, 108)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(122, 51)
        Me.OutButton2.TabIndex = 201
        Me.OutButton2.Text = "Not Used"
        Me.OutButton2.UseVisualStyleBackColor = True
        '
        'AlarmButton1
        '
        Me.AlarmButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton1.Location = New System.Drawing.Point(644, 50)
        Me.AlarmButton1.Name = "AlarmButton1"
        Me.AlarmButton1.Size = New System.Drawing.Size(122, 51)
        Me.AlarmButton1.TabIndex = 200
        Me.AlarmButton1.Text = "Not Used"
        Me.AlarmButton1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(114, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 28)
        Me.Label8.TabIndex = 194
        Me.Label8.Text = "Event Outputs"
        '
        'AlarmLbl
        '
        Me.AlarmLbl.AutoSize = True
        Me.AlarmLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLbl.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLbl.Location = New System.Drawing.Point(600, 7)
        Me.AlarmLbl.Name = "AlarmLbl"
        Me.AlarmLbl.Size = New System.Drawing.Size(82, 28)
        Me.AlarmLbl.TabIndex = 196
        Me.AlarmLbl.Text = "Alarms"
        '
        'OutButton1
        '
        Me.OutButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton1.Location = New System.Drawing.Point(185, 50)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(122, 51)
        Me.OutButton1.TabIndex = 197
        Me.OutButton1.Text = "Not Used"
        Me.OutButton1.UseVisualStyleBackColor = True
        '
        'SensorPage
        '
        Me.SensorPage.Controls.Add(Me.UnitsTxBx2)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx1)
        Me.SensorPage.Controls.Add(Me.Label2)
        Me.SensorPage.Controls.Add(Me.InputScaleLbl)
        Me.SensorPage.Controls.Add(Me.InputScaleCmBx)
        Me.SensorPage.Controls.Add(Me.ProfileCkBx)
        Me.SensorPage.Controls.Add(Me.CancelBut)
        Me.SensorPage.Controls.Add(Me.LimitBtn1)
        Me.SensorPage.Controls.Add(Me.LimitTxBx1)
        Me.SensorPage.Controls.Add(Me.NameTxBx2)
        Me.SensorPage.Controls.Add(Me.NameTxBx1)
        Me.SensorPage.Controls.Add(Me.LoopCmboBx2)
        Me.SensorPage.Controls.Add(Me.SensorPresentBtn2)
        Me.SensorPage.Controls.Add(Me.SensorPresentBtn1)
        Me.SensorPage.Controls.Add(Me.Label22)
        Me.SensorPage.Controls.Add(Me.Label20)
        Me.SensorPage.Controls.Add(Me.Label21)
        Me.SensorPage.Controls.Add(Me.LoopCmboBx1)
        Me.SensorPage.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPage.Location = New System.Drawing.Point(4, 35)
        Me.SensorPage.Name = "SensorPage"
        Me.SensorPage.Size = New System.Drawing.Size(952, 541)
        Me.SensorPage.TabIndex = 3
        Me.SensorPage.Text = "Sensor Setup"
        Me.SensorPage.UseVisualStyleBackColor = True
        '
        'UnitsTxBx2
        '
        Me.UnitsTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx2.Location = New System.Drawing.Point(285, 114)
        Me.UnitsTxBx2.MaxLength = 4
        Me.UnitsTxBx2.Name = "UnitsTxBx2"
        Me.UnitsTxBx2.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx2.TabIndex = 670
        Me.UnitsTxBx2.Text = "F"
        '
        'UnitsTxBx1
        '
        Me.UnitsTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx1.Location = New System.Drawing.Point(285, 68)
        Me.UnitsTxBx1.MaxLength = 4
        Me.UnitsTxBx1.Name = "UnitsTxBx1"
        Me.UnitsTxBx1.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx1.TabIndex = 669
        Me.UnitsTxBx1.Text = "F"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(273, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 52)
        Me.Label2.TabIndex = 668
        Me.Label2.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Units"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'InputScaleLbl
        '
        Me.InputScaleLbl.AutoSize = True
        Me.InputScaleLbl.BackColor = System.Drawing.Color.Transparent
        Me.InputScaleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleLbl.ForeColor = System.Drawing.Color.Black
        Me.InputScaleLbl.Location = New System.Drawing.Point(423, 243)
        Me.InputScaleLbl.Name = "InputScaleLbl"
        Me.InputScaleLbl.Size = New System.Drawing.Size(85, 32)
        Me.InputScaleLbl.TabIndex = 666
        Me.InputScaleLbl.Text = "Input Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal Scale"
        Me.InputScaleLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleCmBx.FormattingEnabled = True
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(426, 280)
        Me.InputScaleCmBx.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(100, 24)
        Me.InputScaleCmBx.TabIndex = 667
        '
        'ProfileCkBx
        '
        Me.ProfileCkBx.AutoSize = True
        Me.ProfileCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileCkBx.Location = New System.Drawing.Point(716, 56)
        Me.ProfileCkBx.Name = "ProfileCkBx"
        Me.ProfileCkBx.Size = New System.Drawing.Size(162, 56)
        Me.ProfileCkBx.TabIndex = 259
        Me.ProfileCkBx.Text = "Profiles Used in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PM Controller"
        Me.ProfileCkBx.UseVisualStyleBackColor = True
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelBut.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBut.ForeColor = System.Drawing.Color.Black
        Me.CancelBut.Location = New System.Drawing.Point(809, 548)
        Me.CancelBut.Margin = New System.Windows.Forms.Padding(2)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(122, 66)
        Me.CancelBut.TabIndex = 201
        Me.CancelBut.Text = "Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        '
        'LimitBtn1
        '
        Me.LimitBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitBtn1.Location = New System.Drawing.Point(166, 186)
        Me.LimitBtn1.Name = "LimitBtn1"
        Me.LimitBtn1.Size = New System.Drawing.Size(94, 38)
        Me.LimitBtn1.TabIndex = 258
        Me.LimitBtn1.Text = "NO"
        Me.LimitBtn1.UseVisualStyleBackColor = True
        '
        'LimitTxBx1
        '
        Me.LimitTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitTxBx1.Location = New System.Drawing.Point(25, 190)
        Me.LimitTxBx1.MaxLength = 12
        Me.LimitTxBx1.Name = "LimitTxBx1"
        Me.LimitTxBx1.Size = New System.Drawing.Size(130, 29)
        Me.LimitTxBx1.TabIndex = 256
        Me.LimitTxBx1.Text = "Limit"
        '
        'NameTxBx2
        '
        Me.NameTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx2.Location = New System.Drawing.Point(25, 114)
        Me.NameTxBx2.MaxLength = 12
        Me.NameTxBx2.Name = "NameTxBx2"
        Me.NameTxBx2.Size = New System.Drawing.Size(130, 29)
        Me.NameTxBx2.TabIndex = 205
        Me.NameTxBx2.Text = "Zone 2"
        '
        'NameTxBx1
        '
        Me.NameTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx1.Location = New System.Drawing.Point(25, 69)
        Me.NameTxBx1.MaxLength = 12
        Me.NameTxBx1.Name = "NameTxBx1"
        Me.NameTxBx1.Size = New System.Drawing.Size(130, 29)
        Me.NameTxBx1.TabIndex = 0
        Me.NameTxBx1.Text = "Zone 1"
        '
        'LoopCmboBx2
        '
        Me.LoopCmboBx2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoopCmboBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopCmboBx2.FormattingEnabled = True
        Me.LoopCmboBx2.Items.AddRange(New Object() {"PID Loop 2", "Cascade Inner"})
        Me.LoopCmboBx2.Location = New System.Drawing.Point(466, 114)
        Me.LoopCmboBx2.Name = "LoopCmboBx2"
        Me.LoopCmboBx2.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx2.TabIndex = 249
        '
        'SensorPresentBtn2
        '
        Me.SensorPresentBtn2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn2.Location = New System.Drawing.Point(166, 110)
        Me.SensorPresentBtn2.Name = "SensorPresentBtn2"
        Me.SensorPresentBtn2.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn2.TabIndex = 242
        Me.SensorPresentBtn2.Text = "NO"
        Me.SensorPresentBtn2.UseVisualStyleBackColor = True
        '
        'SensorPresentBtn1
        '
        Me.SensorPresentBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn1.Location = New System.Drawing.Point(166, 65)
        Me.SensorPresentBtn1.Name = "SensorPresentBtn1"
        Me.SensorPresentBtn1.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn1.TabIndex = 241
        Me.SensorPresentBtn1.Text = "NO"
        Me.SensorPresentBtn1.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(175, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 52)
        Me.Label22.TabIndex = 240
        Me.Label22.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Present"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(509, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 52)
        Me.Label20.TabIndex = 202
        Me.Label20.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Function"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(49, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 52)
        Me.Label21.TabIndex = 203
        Me.Label21.Text = "Sensor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LoopCmboBx1
        '
        Me.LoopCmboBx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoopCmboBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopCmboBx1.FormattingEnabled = True
        Me.LoopCmboBx1.Items.AddRange(New Object() {"PID Loop 1", "Cascade Outer"})
        Me.LoopCmboBx1.Location = New System.Drawing.Point(466, 68)
        Me.LoopCmboBx1.Name = "LoopCmboBx1"
        Me.LoopCmboBx1.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx1.TabIndex = 199
        '
        'Comms
        '
        Me.Comms.Controls.Add(Me.RUIInfoLbl)
        Me.Comms.Controls.Add(Me.RuiNameLbl)
        Me.Comms.Controls.Add(Me.RuiNameLstBx)
        Me.Comms.Controls.Add(Me.OffsetLbl)
        Me.Comms.Controls.Add(Me.OffsetLstBx)
        Me.Comms.Controls.Add(Me.RuiCkBx)
        Me.Comms.Controls.Add(Me.Label1)
        Me.Comms.Controls.Add(Me.IPAddressLstBx)
        Me.Comms.Controls.Add(Me.CheckLbl)
        Me.Comms.Controls.Add(Me.ConnectLbl)
        Me.Comms.Controls.Add(Me.OrLbl)
        Me.Comms.Controls.Add(Me.ThumbsUpPxBx)
        Me.Comms.Controls.Add(Me.ScanLbl1)
        Me.Comms.Controls.Add(Me.ScanProgressBar1)
        Me.Comms.Controls.Add(Me.ScanBtn)
        Me.Comms.Controls.Add(Me.IPLabelGrpBx)
        Me.Comms.Controls.Add(Me.IpInfoLbl)
        Me.Comms.Controls.Add(Me.IPNoteLbl)
        Me.Comms.Controls.Add(Me.ModbusRTUCkBx)
        Me.Comms.Controls.Add(Me.CommsTitle)
        Me.Comms.Controls.Add(Me.BaudRateCmboBx)
        Me.Comms.Controls.Add(Me.SerialTitleLbl)
        Me.Comms.Controls.Add(Me.PCComLbl)
        Me.Comms.Controls.Add(Me.PortCmboBx)
        Me.Comms.Controls.Add(Me.BaudRateLbl)
        Me.Comms.Controls.Add(Me.NetworkAddrBtn)
        Me.Comms.Controls.Add(Me.AddressLbl)
        Me.Comms.Controls.Add(Me.NetworkAddr)
        Me.Comms.Controls.Add(Me.InfoLbl)
        Me.Comms.Controls.Add(Me.IPaddressBtn)
        Me.Comms.Controls.Add(Me.IPLabel0)
        Me.Comms.Controls.Add(Me.IPLabel)
        Me.Comms.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comms.Location = New System.Drawing.Point(4, 35)
        Me.Comms.Name = "Comms"
        Me.Comms.Size = New System.Drawing.Size(952, 541)
        Me.Comms.TabIndex = 5
        Me.Comms.Text = "Communications"
        Me.Comms.UseVisualStyleBackColor = True
        '
        'RUIInfoLbl
        '
        Me.RUIInfoLbl.AutoSize = True
        Me.RUIInfoLbl.BackColor = System.Drawing.SystemColors.Info
        Me.RUIInfoLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RUIInfoLbl.Location = New System.Drawing.Point(678, 202)
        Me.RUIInfoLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.RUIInfoLbl.Name = "RUIInfoLbl"
        Me.RUIInfoLbl.Size = New System.Drawing.Size(216, 80)
        Me.RUIInfoLbl.TabIndex = 316
        Me.RUIInfoLbl.Text = "First add the RUI Gateway and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "your first PM controller, then Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Exi" &
    "t. Then add your additional " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PM controllers  one at a time using" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the RUI" &
    " Gatway that has been set up."
        '
        'RuiNameLbl
        '
        Me.RuiNameLbl.AutoSize = True
        Me.RuiNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RuiNameLbl.Location = New System.Drawing.Point(668, 307)
        Me.RuiNameLbl.Name = "RuiNameLbl"
        Me.RuiNameLbl.Size = New System.Drawing.Size(161, 21)
        Me.RuiNameLbl.TabIndex = 315
        Me.RuiNameLbl.Text = "Select RUI Gateway:"
        '
        'RuiNameLstBx
        '
        Me.RuiNameLstBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RuiNameLstBx.FormattingEnabled = True
        Me.RuiNameLstBx.ItemHeight = 20
        Me.RuiNameLstBx.Location = New System.Drawing.Point(681, 332)
        Me.RuiNameLstBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RuiNameLstBx.Name = "RuiNameLstBx"
        Me.RuiNameLstBx.Size = New System.Drawing.Size(118, 104)
        Me.RuiNameLstBx.TabIndex = 314
        '
        'OffsetLbl
        '
        Me.OffsetLbl.AutoSize = True
        Me.OffsetLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffsetLbl.Location = New System.Drawing.Point(508, 268)
        Me.OffsetLbl.Name = "OffsetLbl"
        Me.OffsetLbl.Size = New System.Drawing.Size(154, 21)
        Me.OffsetLbl.TabIndex = 313
        Me.OffsetLbl.Text = "Select Offset Used:"
        '
        'OffsetLstBx
        '
        Me.OffsetLstBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OffsetLstBx.FormattingEnabled = True
        Me.OffsetLstBx.ItemHeight = 21
        Me.OffsetLstBx.Items.AddRange(New Object() {"Offset 1 = 0", "Offset 2 = 8500", "Offset 3 = 17000", "Offset 4 = 25500", "Offset 5 = 34000", "Offset 6 = 42500", "Offset 7 = 51000", "Offset 8 = 59500"})
        Me.OffsetLstBx.Location = New System.Drawing.Point(510, 293)
        Me.OffsetLstBx.Name = "OffsetLstBx"
        Me.OffsetLstBx.Size = New System.Drawing.Size(152, 193)
        Me.OffsetLstBx.TabIndex = 312
        '
        'RuiCkBx
        '
        Me.RuiCkBx.AutoSize = True
        Me.RuiCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RuiCkBx.Location = New System.Drawing.Point(675, 21)
        Me.RuiCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RuiCkBx.Name = "RuiCkBx"
        Me.RuiCkBx.Size = New System.Drawing.Size(181, 30)
        Me.RuiCkBx.TabIndex = 311
        Me.RuiCkBx.Text = "Use RUI Gateway"
        Me.RuiCkBx.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(40, 507)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(784, 26)
        Me.Label1.TabIndex = 310
        Me.Label1.Text = "Important:  Make sure Modbus Protocol and Data Map 2 are set up in the PM control" &
    "ler."
        '
        'IPAddressLstBx
        '
        Me.IPAddressLstBx.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPAddressLstBx.FormattingEnabled = True
        Me.IPAddressLstBx.ItemHeight = 21
        Me.IPAddressLstBx.Location = New System.Drawing.Point(675, 193)
        Me.IPAddressLstBx.Margin = New System.Windows.Forms.Padding(2)
        Me.IPAddressLstBx.Name = "IPAddressLstBx"
        Me.IPAddressLstBx.Size = New System.Drawing.Size(262, 67)
        Me.IPAddressLstBx.TabIndex = 309
        '
        'CheckLbl
        '
        Me.CheckLbl.AutoSize = True
        Me.CheckLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLbl.ForeColor = System.Drawing.Color.Green
        Me.CheckLbl.Location = New System.Drawing.Point(440, 138)
        Me.CheckLbl.Name = "CheckLbl"
        Me.CheckLbl.Size = New System.Drawing.Size(219, 26)
        Me.CheckLbl.TabIndex = 308
        Me.CheckLbl.Text = "Checking Connection..."
        Me.CheckLbl.Visible = False
        '
        'ConnectLbl
        '
        Me.ConnectLbl.AutoSize = True
        Me.ConnectLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectLbl.ForeColor = System.Drawing.Color.Green
        Me.ConnectLbl.Location = New System.Drawing.Point(797, 353)
        Me.ConnectLbl.Name = "ConnectLbl"
        Me.ConnectLbl.Size = New System.Drawing.Size(144, 56)
        Me.ConnectLbl.TabIndex = 307
        Me.ConnectLbl.Text = "Ethernet Port" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Openend!"
        '
        'OrLbl
        '
        Me.OrLbl.AutoSize = True
        Me.OrLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OrLbl.ForeColor = System.Drawing.Color.Green
        Me.OrLbl.Location = New System.Drawing.Point(584, 75)
        Me.OrLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.OrLbl.Name = "OrLbl"
        Me.OrLbl.Size = New System.Drawing.Size(70, 47)
        Me.OrLbl.TabIndex = 305
        Me.OrLbl.Text = "OR"
        '
        'ThumbsUpPxBx
        '
        Me.ThumbsUpPxBx.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ThumbsUpPxBx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ThumbsUpPxBx.Image = CType(resources.GetObject("ThumbsUpPxBx.Image"), System.Drawing.Image)
        Me.ThumbsUpPxBx.Location = New System.Drawing.Point(810, 413)
        Me.ThumbsUpPxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ThumbsUpPxBx.Name = "ThumbsUpPxBx"
        Me.ThumbsUpPxBx.Size = New System.Drawing.Size(138, 103)
        Me.ThumbsUpPxBx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ThumbsUpPxBx.TabIndex = 304
        Me.ThumbsUpPxBx.TabStop = False
        Me.ThumbsUpPxBx.Visible = False
        '
        'ScanLbl1
        '
        Me.ScanLbl1.AutoSize = True
        Me.ScanLbl1.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanLbl1.ForeColor = System.Drawing.Color.Green
        Me.ScanLbl1.Location = New System.Drawing.Point(671, 166)
        Me.ScanLbl1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ScanLbl1.Name = "ScanLbl1"
        Me.ScanLbl1.Size = New System.Drawing.Size(226, 22)
        Me.ScanLbl1.TabIndex = 303
        Me.ScanLbl1.Text = "Scanning...in Progress!"
        '
        'ScanProgressBar1
        '
        Me.ScanProgressBar1.Location = New System.Drawing.Point(675, 142)
        Me.ScanProgressBar1.Margin = New System.Windows.Forms.Padding(2)
        Me.ScanProgressBar1.Maximum = 255
        Me.ScanProgressBar1.Name = "ScanProgressBar1"
        Me.ScanProgressBar1.Size = New System.Drawing.Size(262, 21)
        Me.ScanProgressBar1.Step = 1
        Me.ScanProgressBar1.TabIndex = 302
        Me.ScanProgressBar1.Visible = False
        '
        'ScanBtn
        '
        Me.ScanBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanBtn.Location = New System.Drawing.Point(675, 67)
        Me.ScanBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ScanBtn.Name = "ScanBtn"
        Me.ScanBtn.Size = New System.Drawing.Size(122, 66)
        Me.ScanBtn.TabIndex = 300
        Me.ScanBtn.Text = "Scan for PM's" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "On Network"
        Me.ScanBtn.UseVisualStyleBackColor = True
        '
        'IPLabelGrpBx
        '
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl6)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl5)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl4)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl3)
        Me.IPLabelGrpBx.Controls.Add(Me.IPlbl2)
        Me.IPLabelGrpBx.Controls.Add(Me.IPLbl1)
        Me.IPLabelGrpBx.Location = New System.Drawing.Point(10, 90)
        Me.IPLabelGrpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.IPLabelGrpBx.Name = "IPLabelGrpBx"
        Me.IPLabelGrpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.IPLabelGrpBx.Size = New System.Drawing.Size(133, 165)
        Me.IPLabelGrpBx.TabIndex = 299
        Me.IPLabelGrpBx.TabStop = False
        '
        'IPLbl6
        '
        Me.IPLbl6.AutoSize = True
        Me.IPLbl6.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLbl6.Location = New System.Drawing.Point(5, 135)
        Me.IPLbl6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPLbl6.Name = "IPLbl6"
        Me.IPLbl6.Size = New System.Drawing.Size(97, 20)
        Me.IPLbl6.TabIndex = 303
        Me.IPLbl6.Text = "IP Address 1"
        '
        'IPLbl5
        '
        Me.IPLbl5.AutoSize = True
        Me.IPLbl5.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLbl5.Location = New System.Drawing.Point(5, 112)
        Me.IPLbl5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPLbl5.Name = "IPLbl5"
        Me.IPLbl5.Size = New System.Drawing.Size(97, 20)
        Me.IPLbl5.TabIndex = 302
        Me.IPLbl5.Text = "IP Address 1"
        '
        'IPLbl4
        '
        Me.IPLbl4.AutoSize = True
        Me.IPLbl4.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLbl4.Location = New System.Drawing.Point(5, 89)
        Me.IPLbl4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPLbl4.Name = "IPLbl4"
        Me.IPLbl4.Size = New System.Drawing.Size(97, 20)
        Me.IPLbl4.TabIndex = 301
        Me.IPLbl4.Text = "IP Address 1"
        '
        'IPLbl3
        '
        Me.IPLbl3.AutoSize = True
        Me.IPLbl3.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLbl3.Location = New System.Drawing.Point(5, 66)
        Me.IPLbl3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPLbl3.Name = "IPLbl3"
        Me.IPLbl3.Size = New System.Drawing.Size(97, 20)
        Me.IPLbl3.TabIndex = 300
        Me.IPLbl3.Text = "IP Address 1"
        '
        'IPlbl2
        '
        Me.IPlbl2.AutoSize = True
        Me.IPlbl2.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPlbl2.Location = New System.Drawing.Point(5, 43)
        Me.IPlbl2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPlbl2.Name = "IPlbl2"
        Me.IPlbl2.Size = New System.Drawing.Size(97, 20)
        Me.IPlbl2.TabIndex = 299
        Me.IPlbl2.Text = "IP Address 1"
        '
        'IPLbl1
        '
        Me.IPLbl1.AutoSize = True
        Me.IPLbl1.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLbl1.Location = New System.Drawing.Point(5, 20)
        Me.IPLbl1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.IPLbl1.Name = "IPLbl1"
        Me.IPLbl1.Size = New System.Drawing.Size(97, 20)
        Me.IPLbl1.TabIndex = 298
        Me.IPLbl1.Text = "IP Address 1"
        '
        'IpInfoLbl
        '
        Me.IpInfoLbl.AutoSize = True
        Me.IpInfoLbl.BackColor = System.Drawing.SystemColors.Info
        Me.IpInfoLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IpInfoLbl.Location = New System.Drawing.Point(3, 293)
        Me.IpInfoLbl.Name = "IpInfoLbl"
        Me.IpInfoLbl.Size = New System.Drawing.Size(176, 192)
        Me.IpInfoLbl.TabIndex = 297
        Me.IpInfoLbl.Text = resources.GetString("IpInfoLbl.Text")
        Me.IpInfoLbl.Visible = False
        '
        'IPNoteLbl
        '
        Me.IPNoteLbl.AutoSize = True
        Me.IPNoteLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPNoteLbl.Location = New System.Drawing.Point(7, 14)
        Me.IPNoteLbl.Name = "IPNoteLbl"
        Me.IPNoteLbl.Size = New System.Drawing.Size(116, 64)
        Me.IPNoteLbl.TabIndex = 295
        Me.IPNoteLbl.Text = "list of IP Addresses" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From Network" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Adapters Installed" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "on" &
    " this PC:"
        '
        'ModbusRTUCkBx
        '
        Me.ModbusRTUCkBx.AutoSize = True
        Me.ModbusRTUCkBx.Checked = True
        Me.ModbusRTUCkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ModbusRTUCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModbusRTUCkBx.ForeColor = System.Drawing.Color.Navy
        Me.ModbusRTUCkBx.Location = New System.Drawing.Point(214, 193)
        Me.ModbusRTUCkBx.Name = "ModbusRTUCkBx"
        Me.ModbusRTUCkBx.Size = New System.Drawing.Size(338, 30)
        Me.ModbusRTUCkBx.TabIndex = 294
        Me.ModbusRTUCkBx.Text = "Enable and Use Serial Modbus RTU "
        Me.ModbusRTUCkBx.UseVisualStyleBackColor = True
        '
        'CommsTitle
        '
        Me.CommsTitle.AutoSize = True
        Me.CommsTitle.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommsTitle.ForeColor = System.Drawing.Color.Navy
        Me.CommsTitle.Location = New System.Drawing.Point(297, 14)
        Me.CommsTitle.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.CommsTitle.Name = "CommsTitle"
        Me.CommsTitle.Size = New System.Drawing.Size(338, 26)
        Me.CommsTitle.TabIndex = 293
        Me.CommsTitle.Text = "Configure Ethernet Communications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CommsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BaudRateCmboBx
        '
        Me.BaudRateCmboBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaudRateCmboBx.FormattingEnabled = True
        Me.BaudRateCmboBx.Items.AddRange(New Object() {"19200", "9600"})
        Me.BaudRateCmboBx.Location = New System.Drawing.Point(405, 329)
        Me.BaudRateCmboBx.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.BaudRateCmboBx.Name = "BaudRateCmboBx"
        Me.BaudRateCmboBx.Size = New System.Drawing.Size(81, 32)
        Me.BaudRateCmboBx.TabIndex = 292
        '
        'SerialTitleLbl
        '
        Me.SerialTitleLbl.AutoSize = True
        Me.SerialTitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialTitleLbl.ForeColor = System.Drawing.Color.Navy
        Me.SerialTitleLbl.Location = New System.Drawing.Point(210, 232)
        Me.SerialTitleLbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.SerialTitleLbl.Name = "SerialTitleLbl"
        Me.SerialTitleLbl.Size = New System.Drawing.Size(311, 26)
        Me.SerialTitleLbl.TabIndex = 291
        Me.SerialTitleLbl.Text = "Configure Serial Communications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SerialTitleLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PCComLbl
        '
        Me.PCComLbl.AutoSize = True
        Me.PCComLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCComLbl.ForeColor = System.Drawing.Color.Navy
        Me.PCComLbl.Location = New System.Drawing.Point(201, 269)
        Me.PCComLbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.PCComLbl.Name = "PCComLbl"
        Me.PCComLbl.Size = New System.Drawing.Size(191, 26)
        Me.PCComLbl.TabIndex = 290
        Me.PCComLbl.Text = "Select PC COM Port:"
        Me.PCComLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PortCmboBx
        '
        Me.PortCmboBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortCmboBx.FormattingEnabled = True
        Me.PortCmboBx.Location = New System.Drawing.Point(405, 264)
        Me.PortCmboBx.Margin = New System.Windows.Forms.Padding(6, 7, 6, 7)
        Me.PortCmboBx.Name = "PortCmboBx"
        Me.PortCmboBx.Size = New System.Drawing.Size(81, 32)
        Me.PortCmboBx.TabIndex = 289
        '
        'BaudRateLbl
        '
        Me.BaudRateLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaudRateLbl.ForeColor = System.Drawing.Color.Navy
        Me.BaudRateLbl.Location = New System.Drawing.Point(230, 332)
        Me.BaudRateLbl.Name = "BaudRateLbl"
        Me.BaudRateLbl.Size = New System.Drawing.Size(161, 29)
        Me.BaudRateLbl.TabIndex = 288
        Me.BaudRateLbl.Text = "Select Baud Rate:"
        Me.BaudRateLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NetworkAddrBtn
        '
        Me.NetworkAddrBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.NetworkAddrBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAddrBtn.ForeColor = System.Drawing.Color.Black
        Me.NetworkAddrBtn.Location = New System.Drawing.Point(214, 365)
        Me.NetworkAddrBtn.Name = "NetworkAddrBtn"
        Me.NetworkAddrBtn.Size = New System.Drawing.Size(122, 81)
        Me.NetworkAddrBtn.TabIndex = 287
        Me.NetworkAddrBtn.Text = "Enter PM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1-247" &
    ")"
        Me.NetworkAddrBtn.UseVisualStyleBackColor = True
        '
        'AddressLbl
        '
        Me.AddressLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLbl.ForeColor = System.Drawing.Color.Navy
        Me.AddressLbl.Location = New System.Drawing.Point(342, 374)
        Me.AddressLbl.Name = "AddressLbl"
        Me.AddressLbl.Size = New System.Drawing.Size(131, 58)
        Me.AddressLbl.TabIndex = 286
        Me.AddressLbl.Text = "Current PM " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address:"
        Me.AddressLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NetworkAddr
        '
        Me.NetworkAddr.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAddr.ForeColor = System.Drawing.Color.Black
        Me.NetworkAddr.Location = New System.Drawing.Point(464, 388)
        Me.NetworkAddr.Name = "NetworkAddr"
        Me.NetworkAddr.Size = New System.Drawing.Size(47, 30)
        Me.NetworkAddr.TabIndex = 285
        Me.NetworkAddr.Text = "1"
        Me.NetworkAddr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLbl.Location = New System.Drawing.Point(231, 148)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(243, 30)
        Me.InfoLbl.TabIndex = 269
        Me.InfoLbl.Text = "*169.254.1.1 is Factory Default" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Make sure PM IP Addresss Mode is Fixed."
        '
        'IPaddressBtn
        '
        Me.IPaddressBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.IPaddressBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPaddressBtn.ForeColor = System.Drawing.Color.Black
        Me.IPaddressBtn.Location = New System.Drawing.Point(437, 67)
        Me.IPaddressBtn.Name = "IPaddressBtn"
        Me.IPaddressBtn.Size = New System.Drawing.Size(122, 66)
        Me.IPaddressBtn.TabIndex = 268
        Me.IPaddressBtn.Text = "Enter PM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address"
        Me.IPaddressBtn.UseVisualStyleBackColor = True
        '
        'IPLabel0
        '
        Me.IPLabel0.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLabel0.ForeColor = System.Drawing.Color.Navy
        Me.IPLabel0.Location = New System.Drawing.Point(258, 55)
        Me.IPLabel0.Name = "IPLabel0"
        Me.IPLabel0.Size = New System.Drawing.Size(156, 58)
        Me.IPLabel0.TabIndex = 267
        Me.IPLabel0.Text = "Current PM" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address:"
        Me.IPLabel0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'IPLabel
        '
        Me.IPLabel.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLabel.ForeColor = System.Drawing.Color.Black
        Me.IPLabel.Location = New System.Drawing.Point(237, 119)
        Me.IPLabel.Name = "IPLabel"
        Me.IPLabel.Size = New System.Drawing.Size(194, 30)
        Me.IPLabel.TabIndex = 266
        Me.IPLabel.Text = "169.254.1.1"
        Me.IPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.Comms)
        Me.SetupTab.Controls.Add(Me.SensorPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupTab.Location = New System.Drawing.Point(12, 14)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.SelectedIndex = 0
        Me.SetupTab.Size = New System.Drawing.Size(960, 580)
        Me.SetupTab.TabIndex = 199
        '
        'NameTxtBx
        '
        Me.NameTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxtBx.Location = New System.Drawing.Point(345, 652)
        Me.NameTxtBx.MaxLength = 14
        Me.NameTxtBx.Name = "NameTxtBx"
        Me.NameTxtBx.Size = New System.Drawing.Size(215, 35)
        Me.NameTxtBx.TabIndex = 236
        Me.NameTxtBx.Text = "PM Name"
        '
        'F4TNamelbl
        '
        Me.F4TNamelbl.AutoSize = True
        Me.F4TNamelbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4TNamelbl.ForeColor = System.Drawing.Color.Navy
        Me.F4TNamelbl.Location = New System.Drawing.Point(341, 617)
        Me.F4TNamelbl.Name = "F4TNamelbl"
        Me.F4TNamelbl.Size = New System.Drawing.Size(107, 28)
        Me.F4TNamelbl.TabIndex = 235
        Me.F4TNamelbl.Text = "PM Name:"
        Me.F4TNamelbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(206, 622)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 77)
        Me.ExitButton.TabIndex = 234
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'EditLbl
        '
        Me.EditLbl.AutoSize = True
        Me.EditLbl.BackColor = System.Drawing.SystemColors.Info
        Me.EditLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditLbl.Location = New System.Drawing.Point(449, 624)
        Me.EditLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EditLbl.Name = "EditLbl"
        Me.EditLbl.Size = New System.Drawing.Size(202, 21)
        Me.EditLbl.TabIndex = 237
        Me.EditLbl.Text = "Edit Name Below If Desired!"
        '
        'PM_Setup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(995, 712)
        Me.Controls.Add(Me.EditLbl)
        Me.Controls.Add(Me.NameTxtBx)
        Me.Controls.Add(Me.F4TNamelbl)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.SetupTab)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PM_Setup"
        Me.Text = "PM Setup"
        Me.EventsPage.ResumeLayout(False)
        Me.EventsPage.PerformLayout()
        Me.SensorPage.ResumeLayout(False)
        Me.SensorPage.PerformLayout()
        Me.Comms.ResumeLayout(False)
        Me.Comms.PerformLayout()
        CType(Me.ThumbsUpPxBx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.IPLabelGrpBx.ResumeLayout(False)
        Me.IPLabelGrpBx.PerformLayout()
        Me.SetupTab.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
