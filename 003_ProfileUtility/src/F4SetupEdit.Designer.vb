<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F4SetupEdit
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
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.SensorPage = New System.Windows.Forms.TabPage()
        Me.InputScaleLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.LoopCmboBx3 = New System.Windows.Forms.ComboBox()
        Me.LoopCmboBx2 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LoopCmboBx1 = New System.Windows.Forms.ComboBox()
        Me.NameTxBx3 = New System.Windows.Forms.TextBox()
        Me.NameTxBx2 = New System.Windows.Forms.TextBox()
        Me.NameTxBx1 = New System.Windows.Forms.TextBox()
        Me.SensorPresentBtn3 = New System.Windows.Forms.Button()
        Me.SensorPresentBtn2 = New System.Windows.Forms.Button()
        Me.SensorPresentBtn1 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.DigitalInTxBx4 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx3 = New System.Windows.Forms.TextBox()
        Me.DigitalInBtn4 = New System.Windows.Forms.Button()
        Me.DigitalInBtn3 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DigitalInTxBx2 = New System.Windows.Forms.TextBox()
        Me.DigitalInTxBx1 = New System.Windows.Forms.TextBox()
        Me.DigitalInBtn2 = New System.Windows.Forms.Button()
        Me.DigitalInBtn1 = New System.Windows.Forms.Button()
        Me.ReadOnly8 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly7 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly6 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly5 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly4 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly3 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.AlarmText2 = New System.Windows.Forms.TextBox()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.AlarmText1 = New System.Windows.Forms.TextBox()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.AlarmButton2 = New System.Windows.Forms.Button()
        Me.OutButton8 = New System.Windows.Forms.Button()
        Me.OutButton7 = New System.Windows.Forms.Button()
        Me.OutButton6 = New System.Windows.Forms.Button()
        Me.OutButton5 = New System.Windows.Forms.Button()
        Me.OutButton4 = New System.Windows.Forms.Button()
        Me.OutButton3 = New System.Windows.Forms.Button()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.AlarmButton1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.F4NameTxtBx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.EditLbl = New System.Windows.Forms.Label()
        Me.UnitsTxBx1 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx2 = New System.Windows.Forms.TextBox()
        Me.UnitsTxBx3 = New System.Windows.Forms.TextBox()
        Me.SetupTab.SuspendLayout()
        Me.SensorPage.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.SensorPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupTab.Location = New System.Drawing.Point(1, 1)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.SelectedIndex = 0
        Me.SetupTab.Size = New System.Drawing.Size(775, 591)
        Me.SetupTab.TabIndex = 199
        '
        'SensorPage
        '
        Me.SensorPage.Controls.Add(Me.InputScaleLbl)
        Me.SensorPage.Controls.Add(Me.InputScaleCmBx)
        Me.SensorPage.Controls.Add(Me.LoopCmboBx3)
        Me.SensorPage.Controls.Add(Me.LoopCmboBx2)
        Me.SensorPage.Controls.Add(Me.Label20)
        Me.SensorPage.Controls.Add(Me.LoopCmboBx1)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx1)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx2)
        Me.SensorPage.Controls.Add(Me.UnitsTxBx3)
        Me.SensorPage.Controls.Add(Me.NameTxBx3)
        Me.SensorPage.Controls.Add(Me.NameTxBx2)
        Me.SensorPage.Controls.Add(Me.NameTxBx1)
        Me.SensorPage.Controls.Add(Me.SensorPresentBtn3)
        Me.SensorPage.Controls.Add(Me.SensorPresentBtn2)
        Me.SensorPage.Controls.Add(Me.SensorPresentBtn1)
        Me.SensorPage.Controls.Add(Me.Label22)
        Me.SensorPage.Controls.Add(Me.Label21)
        Me.SensorPage.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPage.Location = New System.Drawing.Point(4, 35)
        Me.SensorPage.Name = "SensorPage"
        Me.SensorPage.Size = New System.Drawing.Size(767, 552)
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
        Me.InputScaleLbl.Location = New System.Drawing.Point(324, 330)
        Me.InputScaleLbl.Name = "InputScaleLbl"
        Me.InputScaleLbl.Size = New System.Drawing.Size(84, 32)
        Me.InputScaleLbl.TabIndex = 664
        Me.InputScaleLbl.Text = "Input Values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Decimal Scale"
        Me.InputScaleLbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleCmBx.FormattingEnabled = True
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        Me.InputScaleCmBx.Location = New System.Drawing.Point(315, 367)
        Me.InputScaleCmBx.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(118, 24)
        Me.InputScaleCmBx.TabIndex = 665
        '
        'LoopCmboBx3
        '
        Me.LoopCmboBx3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoopCmboBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopCmboBx3.FormattingEnabled = True
        Me.LoopCmboBx3.Items.AddRange(New Object() {"Cascade 1 Primary", "Monitor"})
        Me.LoopCmboBx3.Location = New System.Drawing.Point(315, 192)
        Me.LoopCmboBx3.Name = "LoopCmboBx3"
        Me.LoopCmboBx3.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx3.TabIndex = 275
        Me.LoopCmboBx3.Visible = False
        '
        'LoopCmboBx2
        '
        Me.LoopCmboBx2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoopCmboBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopCmboBx2.FormattingEnabled = True
        Me.LoopCmboBx2.Items.AddRange(New Object() {"PID Loop 2", "Monitor"})
        Me.LoopCmboBx2.Location = New System.Drawing.Point(315, 128)
        Me.LoopCmboBx2.Name = "LoopCmboBx2"
        Me.LoopCmboBx2.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx2.TabIndex = 274
        Me.LoopCmboBx2.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Location = New System.Drawing.Point(358, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(90, 52)
        Me.Label20.TabIndex = 273
        Me.Label20.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Function"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LoopCmboBx1
        '
        Me.LoopCmboBx1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoopCmboBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopCmboBx1.FormattingEnabled = True
        Me.LoopCmboBx1.Items.AddRange(New Object() {"PID Loop 1", "Cascade 1 Secondary", "Monitor"})
        Me.LoopCmboBx1.Location = New System.Drawing.Point(315, 65)
        Me.LoopCmboBx1.Name = "LoopCmboBx1"
        Me.LoopCmboBx1.Size = New System.Drawing.Size(180, 29)
        Me.LoopCmboBx1.TabIndex = 272
        '
        'NameTxBx3
        '
        Me.NameTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx3.Location = New System.Drawing.Point(25, 196)
        Me.NameTxBx3.MaxLength = 12
        Me.NameTxBx3.Name = "NameTxBx3"
        Me.NameTxBx3.Size = New System.Drawing.Size(130, 29)
        Me.NameTxBx3.TabIndex = 209
        Me.NameTxBx3.Text = "Input 3"
        '
        'NameTxBx2
        '
        Me.NameTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx2.Location = New System.Drawing.Point(25, 133)
        Me.NameTxBx2.MaxLength = 12
        Me.NameTxBx2.Name = "NameTxBx2"
        Me.NameTxBx2.Size = New System.Drawing.Size(130, 29)
        Me.NameTxBx2.TabIndex = 205
        Me.NameTxBx2.Text = "Input 2"
        '
        'NameTxBx1
        '
        Me.NameTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxBx1.Location = New System.Drawing.Point(25, 69)
        Me.NameTxBx1.MaxLength = 12
        Me.NameTxBx1.Name = "NameTxBx1"
        Me.NameTxBx1.Size = New System.Drawing.Size(130, 29)
        Me.NameTxBx1.TabIndex = 0
        Me.NameTxBx1.Text = "Input 1"
        '
        'SensorPresentBtn3
        '
        Me.SensorPresentBtn3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn3.Location = New System.Drawing.Point(188, 189)
        Me.SensorPresentBtn3.Name = "SensorPresentBtn3"
        Me.SensorPresentBtn3.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn3.TabIndex = 243
        Me.SensorPresentBtn3.Text = "YES"
        Me.SensorPresentBtn3.UseVisualStyleBackColor = True
        '
        'SensorPresentBtn2
        '
        Me.SensorPresentBtn2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn2.Location = New System.Drawing.Point(188, 127)
        Me.SensorPresentBtn2.Name = "SensorPresentBtn2"
        Me.SensorPresentBtn2.Size = New System.Drawing.Size(94, 38)
        Me.SensorPresentBtn2.TabIndex = 242
        Me.SensorPresentBtn2.Text = "YES"
        Me.SensorPresentBtn2.UseVisualStyleBackColor = True
        '
        'SensorPresentBtn1
        '
        Me.SensorPresentBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorPresentBtn1.ForeColor = System.Drawing.Color.Green
        Me.SensorPresentBtn1.Location = New System.Drawing.Point(188, 62)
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
        Me.Label22.Location = New System.Drawing.Point(188, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 52)
        Me.Label22.TabIndex = 240
        Me.Label22.Text = "Sensor" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Present"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Navy
        Me.Label21.Location = New System.Drawing.Point(34, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(77, 52)
        Me.Label21.TabIndex = 203
        Me.Label21.Text = "Sensor " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Name"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'UnitsTxBx1
        '
        Me.UnitsTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx1.Location = New System.Drawing.Point(500, 65)
        Me.UnitsTxBx1.Name = "UnitsTxBx1"
        Me.UnitsTxBx1.Size = New System.Drawing.Size(45, 29)
        Me.UnitsTxBx1.TabIndex = 701
        Me.UnitsTxBx1.Text = "XXXX"
        '
        'UnitsTxBx2
        '
        Me.UnitsTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx2.Location = New System.Drawing.Point(500, 128)
        Me.UnitsTxBx2.Name = "UnitsTxBx2"
        Me.UnitsTxBx2.Size = New System.Drawing.Size(45, 29)
        Me.UnitsTxBx2.TabIndex = 702
        Me.UnitsTxBx2.Text = "XXXX"
        '
        'UnitsTxBx3
        '
        Me.UnitsTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UnitsTxBx3.Location = New System.Drawing.Point(500, 192)
        Me.UnitsTxBx3.Name = "UnitsTxBx3"
        Me.UnitsTxBx3.Size = New System.Drawing.Size(45, 29)
        Me.UnitsTxBx3.TabIndex = 703
        Me.UnitsTxBx3.Text = "XXXX"
        '
        'EventsPage
        '
        Me.EventsPage.BackColor = System.Drawing.SystemColors.Control
        Me.EventsPage.Controls.Add(Me.DigitalInTxBx4)
        Me.EventsPage.Controls.Add(Me.DigitalInTxBx3)
        Me.EventsPage.Controls.Add(Me.DigitalInBtn4)
        Me.EventsPage.Controls.Add(Me.DigitalInBtn3)
        Me.EventsPage.Controls.Add(Me.Label1)
        Me.EventsPage.Controls.Add(Me.DigitalInTxBx2)
        Me.EventsPage.Controls.Add(Me.DigitalInTxBx1)
        Me.EventsPage.Controls.Add(Me.DigitalInBtn2)
        Me.EventsPage.Controls.Add(Me.DigitalInBtn1)
        Me.EventsPage.Controls.Add(Me.ReadOnly8)
        Me.EventsPage.Controls.Add(Me.ReadOnly7)
        Me.EventsPage.Controls.Add(Me.ReadOnly6)
        Me.EventsPage.Controls.Add(Me.ReadOnly5)
        Me.EventsPage.Controls.Add(Me.ReadOnly4)
        Me.EventsPage.Controls.Add(Me.ReadOnly3)
        Me.EventsPage.Controls.Add(Me.ReadOnly2)
        Me.EventsPage.Controls.Add(Me.ReadOnly1)
        Me.EventsPage.Controls.Add(Me.AlarmText2)
        Me.EventsPage.Controls.Add(Me.EventText8)
        Me.EventsPage.Controls.Add(Me.EventText7)
        Me.EventsPage.Controls.Add(Me.EventText6)
        Me.EventsPage.Controls.Add(Me.EventText5)
        Me.EventsPage.Controls.Add(Me.EventText4)
        Me.EventsPage.Controls.Add(Me.EventText3)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.AlarmText1)
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.Label11)
        Me.EventsPage.Controls.Add(Me.AlarmButton2)
        Me.EventsPage.Controls.Add(Me.OutButton8)
        Me.EventsPage.Controls.Add(Me.OutButton7)
        Me.EventsPage.Controls.Add(Me.OutButton6)
        Me.EventsPage.Controls.Add(Me.OutButton5)
        Me.EventsPage.Controls.Add(Me.OutButton4)
        Me.EventsPage.Controls.Add(Me.OutButton3)
        Me.EventsPage.Controls.Add(Me.OutButton2)
        Me.EventsPage.Controls.Add(Me.AlarmButton1)
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.Label9)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventsPage.Location = New System.Drawing.Point(4, 35)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Padding = New System.Windows.Forms.Padding(3)
        Me.EventsPage.Size = New System.Drawing.Size(767, 552)
        Me.EventsPage.TabIndex = 1
        Me.EventsPage.Text = "Inputs/Events/Alarms"
        '
        'DigitalInTxBx4
        '
        Me.DigitalInTxBx4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DigitalInTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInTxBx4.Location = New System.Drawing.Point(11, 463)
        Me.DigitalInTxBx4.MaxLength = 16
        Me.DigitalInTxBx4.Multiline = True
        Me.DigitalInTxBx4.Name = "DigitalInTxBx4"
        Me.DigitalInTxBx4.Size = New System.Drawing.Size(106, 51)
        Me.DigitalInTxBx4.TabIndex = 255
        Me.DigitalInTxBx4.Text = "Digital Input 4"
        Me.DigitalInTxBx4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DigitalInTxBx3
        '
        Me.DigitalInTxBx3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DigitalInTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInTxBx3.Location = New System.Drawing.Point(11, 404)
        Me.DigitalInTxBx3.MaxLength = 16
        Me.DigitalInTxBx3.Multiline = True
        Me.DigitalInTxBx3.Name = "DigitalInTxBx3"
        Me.DigitalInTxBx3.Size = New System.Drawing.Size(106, 51)
        Me.DigitalInTxBx3.TabIndex = 253
        Me.DigitalInTxBx3.Text = "Digital Input 3"
        Me.DigitalInTxBx3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DigitalInBtn4
        '
        Me.DigitalInBtn4.BackColor = System.Drawing.Color.Gainsboro
        Me.DigitalInBtn4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInBtn4.Location = New System.Drawing.Point(131, 462)
        Me.DigitalInBtn4.Name = "DigitalInBtn4"
        Me.DigitalInBtn4.Size = New System.Drawing.Size(114, 52)
        Me.DigitalInBtn4.TabIndex = 256
        Me.DigitalInBtn4.Text = "Not Used"
        Me.DigitalInBtn4.UseVisualStyleBackColor = True
        '
        'DigitalInBtn3
        '
        Me.DigitalInBtn3.BackColor = System.Drawing.Color.Gainsboro
        Me.DigitalInBtn3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInBtn3.Location = New System.Drawing.Point(131, 403)
        Me.DigitalInBtn3.Name = "DigitalInBtn3"
        Me.DigitalInBtn3.Size = New System.Drawing.Size(114, 52)
        Me.DigitalInBtn3.TabIndex = 254
        Me.DigitalInBtn3.Text = "Not Used"
        Me.DigitalInBtn3.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(48, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 56)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "Digital Inputs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wait For Events"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DigitalInTxBx2
        '
        Me.DigitalInTxBx2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DigitalInTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInTxBx2.Location = New System.Drawing.Point(11, 343)
        Me.DigitalInTxBx2.MaxLength = 16
        Me.DigitalInTxBx2.Multiline = True
        Me.DigitalInTxBx2.Name = "DigitalInTxBx2"
        Me.DigitalInTxBx2.Size = New System.Drawing.Size(106, 51)
        Me.DigitalInTxBx2.TabIndex = 250
        Me.DigitalInTxBx2.Text = "Digital Input 2"
        Me.DigitalInTxBx2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DigitalInTxBx1
        '
        Me.DigitalInTxBx1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DigitalInTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInTxBx1.Location = New System.Drawing.Point(11, 283)
        Me.DigitalInTxBx1.MaxLength = 16
        Me.DigitalInTxBx1.Multiline = True
        Me.DigitalInTxBx1.Name = "DigitalInTxBx1"
        Me.DigitalInTxBx1.Size = New System.Drawing.Size(106, 51)
        Me.DigitalInTxBx1.TabIndex = 248
        Me.DigitalInTxBx1.Text = "Digital Input 1"
        Me.DigitalInTxBx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DigitalInBtn2
        '
        Me.DigitalInBtn2.BackColor = System.Drawing.Color.Gainsboro
        Me.DigitalInBtn2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInBtn2.Location = New System.Drawing.Point(131, 343)
        Me.DigitalInBtn2.Name = "DigitalInBtn2"
        Me.DigitalInBtn2.Size = New System.Drawing.Size(114, 52)
        Me.DigitalInBtn2.TabIndex = 251
        Me.DigitalInBtn2.Text = "Not Used"
        Me.DigitalInBtn2.UseVisualStyleBackColor = True
        '
        'DigitalInBtn1
        '
        Me.DigitalInBtn1.BackColor = System.Drawing.Color.Gainsboro
        Me.DigitalInBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalInBtn1.Location = New System.Drawing.Point(131, 283)
        Me.DigitalInBtn1.Name = "DigitalInBtn1"
        Me.DigitalInBtn1.Size = New System.Drawing.Size(114, 52)
        Me.DigitalInBtn1.TabIndex = 249
        Me.DigitalInBtn1.Text = "Not Used"
        Me.DigitalInBtn1.UseVisualStyleBackColor = True
        '
        'ReadOnly8
        '
        Me.ReadOnly8.AutoSize = True
        Me.ReadOnly8.Location = New System.Drawing.Point(500, 473)
        Me.ReadOnly8.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly8.Name = "ReadOnly8"
        Me.ReadOnly8.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly8.TabIndex = 247
        Me.ReadOnly8.Text = "Read Only"
        Me.ReadOnly8.UseVisualStyleBackColor = True
        '
        'ReadOnly7
        '
        Me.ReadOnly7.AutoSize = True
        Me.ReadOnly7.Location = New System.Drawing.Point(500, 413)
        Me.ReadOnly7.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly7.Name = "ReadOnly7"
        Me.ReadOnly7.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly7.TabIndex = 246
        Me.ReadOnly7.Text = "Read Only"
        Me.ReadOnly7.UseVisualStyleBackColor = True
        '
        'ReadOnly6
        '
        Me.ReadOnly6.AutoSize = True
        Me.ReadOnly6.Location = New System.Drawing.Point(500, 357)
        Me.ReadOnly6.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly6.Name = "ReadOnly6"
        Me.ReadOnly6.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly6.TabIndex = 245
        Me.ReadOnly6.Text = "Read Only"
        Me.ReadOnly6.UseVisualStyleBackColor = True
        '
        'ReadOnly5
        '
        Me.ReadOnly5.AutoSize = True
        Me.ReadOnly5.Location = New System.Drawing.Point(500, 298)
        Me.ReadOnly5.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly5.Name = "ReadOnly5"
        Me.ReadOnly5.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly5.TabIndex = 244
        Me.ReadOnly5.Text = "Read Only"
        Me.ReadOnly5.UseVisualStyleBackColor = True
        '
        'ReadOnly4
        '
        Me.ReadOnly4.AutoSize = True
        Me.ReadOnly4.Location = New System.Drawing.Point(500, 235)
        Me.ReadOnly4.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly4.Name = "ReadOnly4"
        Me.ReadOnly4.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly4.TabIndex = 243
        Me.ReadOnly4.Text = "Read Only"
        Me.ReadOnly4.UseVisualStyleBackColor = True
        '
        'ReadOnly3
        '
        Me.ReadOnly3.AutoSize = True
        Me.ReadOnly3.Location = New System.Drawing.Point(500, 177)
        Me.ReadOnly3.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly3.Name = "ReadOnly3"
        Me.ReadOnly3.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly3.TabIndex = 242
        Me.ReadOnly3.Text = "Read Only"
        Me.ReadOnly3.UseVisualStyleBackColor = True
        '
        'ReadOnly2
        '
        Me.ReadOnly2.AutoSize = True
        Me.ReadOnly2.Location = New System.Drawing.Point(500, 119)
        Me.ReadOnly2.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly2.TabIndex = 241
        Me.ReadOnly2.Text = "Read Only"
        Me.ReadOnly2.UseVisualStyleBackColor = True
        '
        'ReadOnly1
        '
        Me.ReadOnly1.AutoSize = True
        Me.ReadOnly1.Location = New System.Drawing.Point(500, 60)
        Me.ReadOnly1.Margin = New System.Windows.Forms.Padding(2)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(118, 26)
        Me.ReadOnly1.TabIndex = 240
        Me.ReadOnly1.Text = "Read Only"
        Me.ReadOnly1.UseVisualStyleBackColor = True
        '
        'AlarmText2
        '
        Me.AlarmText2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AlarmText2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText2.Location = New System.Drawing.Point(11, 107)
        Me.AlarmText2.MaxLength = 16
        Me.AlarmText2.Multiline = True
        Me.AlarmText2.Name = "AlarmText2"
        Me.AlarmText2.Size = New System.Drawing.Size(106, 51)
        Me.AlarmText2.TabIndex = 216
        Me.AlarmText2.Text = "Alarm 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.AlarmText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText8
        '
        Me.EventText8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText8.Location = New System.Drawing.Point(260, 462)
        Me.EventText8.MaxLength = 16
        Me.EventText8.Multiline = True
        Me.EventText8.Name = "EventText8"
        Me.EventText8.Size = New System.Drawing.Size(106, 51)
        Me.EventText8.TabIndex = 214
        Me.EventText8.Text = "Event 8" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText7
        '
        Me.EventText7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText7.Location = New System.Drawing.Point(260, 403)
        Me.EventText7.MaxLength = 16
        Me.EventText7.Multiline = True
        Me.EventText7.Name = "EventText7"
        Me.EventText7.Size = New System.Drawing.Size(106, 51)
        Me.EventText7.TabIndex = 212
        Me.EventText7.Text = "Event 7 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Output"
        Me.EventText7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText6
        '
        Me.EventText6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText6.Location = New System.Drawing.Point(260, 343)
        Me.EventText6.MaxLength = 16
        Me.EventText6.Multiline = True
        Me.EventText6.Name = "EventText6"
        Me.EventText6.Size = New System.Drawing.Size(106, 51)
        Me.EventText6.TabIndex = 210
        Me.EventText6.Text = "Event 6" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText5
        '
        Me.EventText5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText5.Location = New System.Drawing.Point(260, 284)
        Me.EventText5.MaxLength = 16
        Me.EventText5.Multiline = True
        Me.EventText5.Name = "EventText5"
        Me.EventText5.Size = New System.Drawing.Size(106, 51)
        Me.EventText5.TabIndex = 208
        Me.EventText5.Text = "Event 5" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText4
        '
        Me.EventText4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText4.Location = New System.Drawing.Point(260, 225)
        Me.EventText4.MaxLength = 16
        Me.EventText4.Multiline = True
        Me.EventText4.Name = "EventText4"
        Me.EventText4.Size = New System.Drawing.Size(106, 51)
        Me.EventText4.TabIndex = 206
        Me.EventText4.Text = "Event 4 " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Output"
        Me.EventText4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText3
        '
        Me.EventText3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText3.Location = New System.Drawing.Point(260, 166)
        Me.EventText3.MaxLength = 16
        Me.EventText3.Multiline = True
        Me.EventText3.Name = "EventText3"
        Me.EventText3.Size = New System.Drawing.Size(106, 51)
        Me.EventText3.TabIndex = 204
        Me.EventText3.Text = "Event 3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText2
        '
        Me.EventText2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText2.Location = New System.Drawing.Point(260, 107)
        Me.EventText2.MaxLength = 16
        Me.EventText2.Multiline = True
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(106, 51)
        Me.EventText2.TabIndex = 202
        Me.EventText2.Text = "Event 2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AlarmText1
        '
        Me.AlarmText1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.AlarmText1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmText1.Location = New System.Drawing.Point(11, 47)
        Me.AlarmText1.MaxLength = 16
        Me.AlarmText1.Multiline = True
        Me.AlarmText1.Name = "AlarmText1"
        Me.AlarmText1.Size = New System.Drawing.Size(106, 51)
        Me.AlarmText1.TabIndex = 199
        Me.AlarmText1.Text = "Alarm 1"
        Me.AlarmText1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'EventText1
        '
        Me.EventText1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EventText1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText1.Location = New System.Drawing.Point(260, 47)
        Me.EventText1.MaxLength = 16
        Me.EventText1.Multiline = True
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(106, 51)
        Me.EventText1.TabIndex = 198
        Me.EventText1.Text = "Event 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Output"
        Me.EventText1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(108, 517)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(512, 28)
        Me.Label11.TabIndex = 230
        Me.Label11.Text = "* Edit Event Output, Alarm and Digital Input Names"
        '
        'AlarmButton2
        '
        Me.AlarmButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton2.Location = New System.Drawing.Point(131, 107)
        Me.AlarmButton2.Name = "AlarmButton2"
        Me.AlarmButton2.Size = New System.Drawing.Size(114, 52)
        Me.AlarmButton2.TabIndex = 217
        Me.AlarmButton2.Text = "Used"
        Me.AlarmButton2.UseVisualStyleBackColor = True
        '
        'OutButton8
        '
        Me.OutButton8.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton8.Location = New System.Drawing.Point(380, 462)
        Me.OutButton8.Name = "OutButton8"
        Me.OutButton8.Size = New System.Drawing.Size(114, 52)
        Me.OutButton8.TabIndex = 213
        Me.OutButton8.Text = "Used"
        Me.OutButton8.UseVisualStyleBackColor = True
        '
        'OutButton7
        '
        Me.OutButton7.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton7.Location = New System.Drawing.Point(380, 403)
        Me.OutButton7.Name = "OutButton7"
        Me.OutButton7.Size = New System.Drawing.Size(114, 52)
        Me.OutButton7.TabIndex = 211
        Me.OutButton7.Text = "Used"
        Me.OutButton7.UseVisualStyleBackColor = True
        '
        'OutButton6
        '
        Me.OutButton6.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton6.Location = New System.Drawing.Point(380, 343)
        Me.OutButton6.Name = "OutButton6"
        Me.OutButton6.Size = New System.Drawing.Size(114, 52)
        Me.OutButton6.TabIndex = 209
        Me.OutButton6.Text = "Used"
        Me.OutButton6.UseVisualStyleBackColor = True
        '
        'OutButton5
        '
        Me.OutButton5.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton5.Location = New System.Drawing.Point(380, 284)
        Me.OutButton5.Name = "OutButton5"
        Me.OutButton5.Size = New System.Drawing.Size(114, 52)
        Me.OutButton5.TabIndex = 207
        Me.OutButton5.Text = "Used"
        Me.OutButton5.UseVisualStyleBackColor = True
        '
        'OutButton4
        '
        Me.OutButton4.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton4.Location = New System.Drawing.Point(380, 225)
        Me.OutButton4.Name = "OutButton4"
        Me.OutButton4.Size = New System.Drawing.Size(114, 52)
        Me.OutButton4.TabIndex = 205
        Me.OutButton4.Text = "Used"
        Me.OutButton4.UseVisualStyleBackColor = True
        '
        'OutButton3
        '
        Me.OutButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton3.Location = New System.Drawing.Point(380, 166)
        Me.OutButton3.Name = "OutButton3"
        Me.OutButton3.Size = New System.Drawing.Size(114, 52)
        Me.OutButton3.TabIndex = 203
        Me.OutButton3.Text = "Used"
        Me.OutButton3.UseVisualStyleBackColor = True
        '
        'OutButton2
        '
        Me.OutButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton2.Location = New System.Drawing.Point(380, 107)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(114, 52)
        Me.OutButton2.TabIndex = 201
        Me.OutButton2.Text = "Used"
        Me.OutButton2.UseVisualStyleBackColor = True
        '
        'AlarmButton1
        '
        Me.AlarmButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.AlarmButton1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton1.Location = New System.Drawing.Point(131, 47)
        Me.AlarmButton1.Name = "AlarmButton1"
        Me.AlarmButton1.Size = New System.Drawing.Size(114, 52)
        Me.AlarmButton1.TabIndex = 200
        Me.AlarmButton1.Text = "Used"
        Me.AlarmButton1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(294, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(153, 28)
        Me.Label8.TabIndex = 194
        Me.Label8.Text = "Event Outputs"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(88, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 28)
        Me.Label9.TabIndex = 196
        Me.Label9.Text = "Alarms"
        '
        'OutButton1
        '
        Me.OutButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton1.Location = New System.Drawing.Point(380, 47)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(114, 52)
        Me.OutButton1.TabIndex = 197
        Me.OutButton1.Text = "Used"
        Me.OutButton1.UseVisualStyleBackColor = True
        '
        'F4NameTxtBx
        '
        Me.F4NameTxtBx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.F4NameTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4NameTxtBx.Location = New System.Drawing.Point(293, 630)
        Me.F4NameTxtBx.MaxLength = 14
        Me.F4NameTxtBx.Name = "F4NameTxtBx"
        Me.F4NameTxtBx.Size = New System.Drawing.Size(215, 28)
        Me.F4NameTxtBx.TabIndex = 237
        Me.F4NameTxtBx.Text = "F4 Name"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(289, 595)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 31)
        Me.Label2.TabIndex = 236
        Me.Label2.Text = "F4 Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(5, 595)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 74)
        Me.ExitButton.TabIndex = 235
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'CancelBut
        '
        Me.CancelBut.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelBut.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBut.ForeColor = System.Drawing.Color.Black
        Me.CancelBut.Location = New System.Drawing.Point(654, 595)
        Me.CancelBut.Margin = New System.Windows.Forms.Padding(2)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(122, 74)
        Me.CancelBut.TabIndex = 234
        Me.CancelBut.Text = "Cancel"
        Me.CancelBut.UseVisualStyleBackColor = True
        '
        'EditLbl
        '
        Me.EditLbl.AutoSize = True
        Me.EditLbl.BackColor = System.Drawing.SystemColors.Info
        Me.EditLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditLbl.Location = New System.Drawing.Point(386, 602)
        Me.EditLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.EditLbl.Name = "EditLbl"
        Me.EditLbl.Size = New System.Drawing.Size(202, 21)
        Me.EditLbl.TabIndex = 238
        Me.EditLbl.Text = "Edit Name Below If Desired!"
        '
        'F4SetupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(812, 676)
        Me.Controls.Add(Me.EditLbl)
        Me.Controls.Add(Me.F4NameTxtBx)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.CancelBut)
        Me.Controls.Add(Me.SetupTab)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "F4SetupEdit"
        Me.Text = "F4 Setup Edit"
        Me.SetupTab.ResumeLayout(False)
        Me.SensorPage.ResumeLayout(False)
        Me.SensorPage.PerformLayout()
        Me.EventsPage.ResumeLayout(False)
        Me.EventsPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents SensorPage As System.Windows.Forms.TabPage
    Friend WithEvents EventsPage As System.Windows.Forms.TabPage
    Friend WithEvents InputScaleLbl As System.Windows.Forms.Label
    Friend WithEvents InputScaleCmBx As System.Windows.Forms.ComboBox
    Friend WithEvents LoopCmboBx3 As System.Windows.Forms.ComboBox
    Friend WithEvents LoopCmboBx2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents LoopCmboBx1 As System.Windows.Forms.ComboBox
    Friend WithEvents NameTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents NameTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents NameTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents SensorPresentBtn3 As System.Windows.Forms.Button
    Friend WithEvents SensorPresentBtn2 As System.Windows.Forms.Button
    Friend WithEvents SensorPresentBtn1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DigitalInTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInBtn4 As System.Windows.Forms.Button
    Friend WithEvents DigitalInBtn3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DigitalInTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents DigitalInBtn2 As System.Windows.Forms.Button
    Friend WithEvents DigitalInBtn1 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly8 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly7 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly6 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly5 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly4 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly3 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly2 As System.Windows.Forms.CheckBox
    Friend WithEvents ReadOnly1 As System.Windows.Forms.CheckBox
    Friend WithEvents AlarmText2 As System.Windows.Forms.TextBox
    Friend WithEvents EventText8 As System.Windows.Forms.TextBox
    Friend WithEvents EventText7 As System.Windows.Forms.TextBox
    Friend WithEvents EventText6 As System.Windows.Forms.TextBox
    Friend WithEvents EventText5 As System.Windows.Forms.TextBox
    Friend WithEvents EventText4 As System.Windows.Forms.TextBox
    Friend WithEvents EventText3 As System.Windows.Forms.TextBox
    Friend WithEvents EventText2 As System.Windows.Forms.TextBox
    Friend WithEvents AlarmText1 As System.Windows.Forms.TextBox
    Friend WithEvents EventText1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents AlarmButton2 As System.Windows.Forms.Button
    Friend WithEvents OutButton8 As System.Windows.Forms.Button
    Friend WithEvents OutButton7 As System.Windows.Forms.Button
    Friend WithEvents OutButton6 As System.Windows.Forms.Button
    Friend WithEvents OutButton5 As System.Windows.Forms.Button
    Friend WithEvents OutButton4 As System.Windows.Forms.Button
    Friend WithEvents OutButton3 As System.Windows.Forms.Button
    Friend WithEvents OutButton2 As System.Windows.Forms.Button
    Friend WithEvents AlarmButton1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OutButton1 As System.Windows.Forms.Button
    Friend WithEvents EditLbl As System.Windows.Forms.Label
    Friend WithEvents F4NameTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
    Friend WithEvents SetupTab As System.Windows.Forms.TabControl
    Friend WithEvents UnitsTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents UnitsTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents UnitsTxBx3 As System.Windows.Forms.TextBox
End Class
