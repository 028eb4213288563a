<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PMSetupEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PMSetupEdit))
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.SensorPage = New System.Windows.Forms.TabPage()
        Me.InputScaleLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.ProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.UnitsTxBx2 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.PMNameTxtBx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SetupTab.SuspendLayout()
        Me.SensorPage.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.SensorPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupTab.Location = New System.Drawing.Point(12, 14)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.SelectedIndex = 0
        Me.SetupTab.Size = New System.Drawing.Size(559, 580)
        Me.SetupTab.TabIndex = 200
        '
        'SensorPage
        '
        Me.SensorPage.Controls.Add(Me.InputScaleLbl)
        Me.SensorPage.Controls.Add(Me.InputScaleCmBx)
        Me.SensorPage.Controls.Add(Me.ProfileCkBx)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx2)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx1)
        Me.SensorPage.Controls.Add(Me.Label1)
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
        Me.SensorPage.Location = New System.Drawing.Point(4, 31)
        Me.SensorPage.Name = "SensorPage"
        Me.SensorPage.Size = New System.Drawing.Size(551, 545)
        Me.SensorPage.TabIndex = 3
        Me.SensorPage.Text = "Sensor Setup"
        Me.SensorPage.UseVisualStyleBackColor = True
        '
        'InputScaleLbl
        '
        Me.InputScaleLbl.AutoSize = True
        Me.InputScaleLbl.BackColor = System.Drawing.Color.Transparent
        Me.InputScaleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleLbl.ForeColor = System.Drawing.Color.Black
        Me.InputScaleLbl.Location = New System.Drawing.Point(219, 391)
        Me.InputScaleLbl.Name = "InputScaleLbl"
        Me.InputScaleLbl.Size = New System.Drawing.Size(84, 32)
        Me.InputScaleLbl.TabIndex = 666
        Me.InputScaleLbl.Text = "Input Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal Scale"
        Me.InputScaleLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleCmBx.FormattingEnabled = True
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(219, 428)
        Me.InputScaleCmBx.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(100, 24)
        Me.InputScaleCmBx.TabIndex = 667
        '
        'ProfileCkBx
        '
        Me.ProfileCkBx.AutoSize = True
        Me.ProfileCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileCkBx.Location = New System.Drawing.Point(200, 292)
        Me.ProfileCkBx.Name = "ProfileCkBx"
        Me.ProfileCkBx.Size = New System.Drawing.Size(162, 56)
        Me.ProfileCkBx.TabIndex = 314
        Me.ProfileCkBx.Text = "Profiles Used in " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PM Controller"
        Me.ProfileCkBx.UseVisualStyleBackColor = True
        '
        'UnitsTxBx2
        '
        Me.UnitsTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx2.Location = New System.Drawing.Point(286, 114)
        Me.UnitsTxBx2.MaxLength = 4
        Me.UnitsTxBx2.Name = "UnitsTxBx2"
        Me.UnitsTxBx2.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx2.TabIndex = 313
        Me.UnitsTxBx2.Text = "XXXX"
        '
        'UnitsTxBx1
        '
        Me.UnitsTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx1.Location = New System.Drawing.Point(286, 68)
        Me.UnitsTxBx1.MaxLength = 4
        Me.UnitsTxBx1.Name = "UnitsTxBx1"
        Me.UnitsTxBx1.Size = New System.Drawing.Size(50, 29)
        Me.UnitsTxBx1.TabIndex = 312
        Me.UnitsTxBx1.Text = "XXXX"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(274, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 52)
        Me.Label1.TabIndex = 311
        Me.Label1.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Units"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.LimitBtn1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitBtn1.Location = New System.Drawing.Point(166, 186)
        Me.LimitBtn1.Name = "LimitBtn1"
        Me.LimitBtn1.Size = New System.Drawing.Size(94, 38)
        Me.LimitBtn1.TabIndex = 258
        Me.LimitBtn1.Text = "YES"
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
        Me.LoopCmboBx2.Location = New System.Drawing.Point(363, 113)
        Me.LoopCmboBx2.Name = "LoopCmboBx2"
        Me.LoopCmboBx2.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx2.TabIndex = 249
        '
        'SensorPresentBtn2
        '
        Me.SensorPresentBtn2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn2.Location = New System.Drawing.Point(166, 110)
        Me.SensorPresentBtn2.Name = "SensorPresentBtn2"
        Me.SensorPresentBtn2.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn2.TabIndex = 242
        Me.SensorPresentBtn2.Text = "YES"
        Me.SensorPresentBtn2.UseVisualStyleBackColor = True
        '
        'SensorPresentBtn1
        '
        Me.SensorPresentBtn1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn1.Location = New System.Drawing.Point(166, 65)
        Me.SensorPresentBtn1.Name = "SensorPresentBtn1"
        Me.SensorPresentBtn1.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn1.TabIndex = 241
        Me.SensorPresentBtn1.Text = "YES"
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
        Me.Label20.Location = New System.Drawing.Point(406, 0)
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
        Me.LoopCmboBx1.Location = New System.Drawing.Point(363, 67)
        Me.LoopCmboBx1.Name = "LoopCmboBx1"
        Me.LoopCmboBx1.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx1.TabIndex = 199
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
        Me.EventsPage.Location = New System.Drawing.Point(4, 31)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.EventsPage.Size = New System.Drawing.Size(551, 545)
        Me.EventsPage.TabIndex = 1
        Me.EventsPage.Text = "Events/Alarms"
        '
        'ReadOnly2
        '
        Me.ReadOnly2.AutoSize = True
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
        Me.AlarmText4.Location = New System.Drawing.Point(65, 414)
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
        Me.AlarmText3.Location = New System.Drawing.Point(65, 357)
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
        Me.AlarmText2.Location = New System.Drawing.Point(65, 299)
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
        Me.AlarmText1.Location = New System.Drawing.Point(65, 240)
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
        Me.AlarmButton4.Location = New System.Drawing.Point(185, 414)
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
        Me.AlarmButton3.Location = New System.Drawing.Point(185, 357)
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
        Me.AlarmButton2.Location = New System.Drawing.Point(185, 299)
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
        Me.AlarmButton1.Location = New System.Drawing.Point(185, 240)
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
        Me.AlarmLbl.Location = New System.Drawing.Point(141, 197)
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
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(49, 616)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 66)
        Me.ExitButton.TabIndex = 237
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'PMNameTxtBx
        '
        Me.PMNameTxtBx.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PMNameTxtBx.Location = New System.Drawing.Point(229, 645)
        Me.PMNameTxtBx.MaxLength = 14
        Me.PMNameTxtBx.Name = "PMNameTxtBx"
        Me.PMNameTxtBx.Size = New System.Drawing.Size(215, 32)
        Me.PMNameTxtBx.TabIndex = 243
        Me.PMNameTxtBx.Text = "PM Name"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(225, 610)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 31)
        Me.Label2.TabIndex = 242
        Me.Label2.Text = "F4 Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(464, 616)
        Me.Button1.Margin = New System.Windows.Forms.Padding(2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 66)
        Me.Button1.TabIndex = 244
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PMSetupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(615, 695)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PMNameTxtBx)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.SetupTab)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PMSetupEdit"
        Me.Text = "PM Setup Edit"
        Me.SetupTab.ResumeLayout(False)
        Me.SensorPage.ResumeLayout(False)
        Me.SensorPage.PerformLayout()
        Me.EventsPage.ResumeLayout(False)
        Me.EventsPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SetupTab As System.Windows.Forms.TabControl
    Friend WithEvents SensorPage As System.Windows.Forms.TabPage
    Friend WithEvents CancelBut As System.Windows.Forms.Button
    Friend WithEvents LimitBtn1 As System.Windows.Forms.Button
    Friend WithEvents LimitTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents NameTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents NameTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents LoopCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents SensorPresentBtn2 As System.Windows.Forms.Button
    Friend WithEvents SensorPresentBtn1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LoopCmboBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents EventsPage As System.Windows.Forms.TabPage
    Friend WithEvents ReadOnly2 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly1 As System.Windows.Forms.CheckBox
    Friend WithEvents AlarmText4 As System.Windows.Forms.TextBox
    Friend WithEvents AlarmText3 As System.Windows.Forms.TextBox
    Friend WithEvents AlarmText2 As System.Windows.Forms.TextBox
    Friend WithEvents EventText2 As System.Windows.Forms.TextBox
    Friend WithEvents AlarmText1 As System.Windows.Forms.TextBox
    Friend WithEvents EventText1 As System.Windows.Forms.TextBox
    Friend WithEvents AlarmButton4 As System.Windows.Forms.Button
    Friend WithEvents AlarmButton3 As System.Windows.Forms.Button
    Friend WithEvents AlarmButton2 As System.Windows.Forms.Button
    Friend WithEvents OutButton2 As System.Windows.Forms.Button
    Friend WithEvents AlarmButton1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents AlarmLbl As System.Windows.Forms.Label
    Friend WithEvents OutButton1 As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents PMNameTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents UnitsTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents UnitsTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProfileCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents InputScaleLbl As Label
    Friend WithEvents InputScaleCmBx As ComboBox
End Class
