<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MCT4SetupEdit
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
        Me.ConfigPage = New System.Windows.Forms.TabPage()
        Me.EventsPage = New System.Windows.Forms.TabPage()
        Me.AlarmPage = New System.Windows.Forms.TabPage()
        Me.ControlLbl = New System.Windows.Forms.Label()
        Me.CtrlTypeCmBx = New System.Windows.Forms.ComboBox()
        Me.LimitCkBx = New System.Windows.Forms.CheckBox()
        Me.ProfileCkBx = New System.Windows.Forms.CheckBox()
        Me.CLPNamesLbl = New System.Windows.Forms.Label()
        Me.LoopLbl1 = New System.Windows.Forms.Label()
        Me.CntrlTxBx1 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl1 = New System.Windows.Forms.Label()
        Me.LoopLbl2 = New System.Windows.Forms.Label()
        Me.CntrlTxBx2 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl2 = New System.Windows.Forms.Label()
        Me.LoopLbl3 = New System.Windows.Forms.Label()
        Me.CntrlTxBx3 = New System.Windows.Forms.TextBox()
        Me.CntrlUnitLbl3 = New System.Windows.Forms.Label()
        Me.AnalogSclLbl = New System.Windows.Forms.Label()
        Me.InputScaleCmBx = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.EventText1 = New System.Windows.Forms.TextBox()
        Me.OutButton1 = New System.Windows.Forms.Button()
        Me.ReadOnly1 = New System.Windows.Forms.CheckBox()
        Me.EventText2 = New System.Windows.Forms.TextBox()
        Me.OutButton2 = New System.Windows.Forms.Button()
        Me.ReadOnly2 = New System.Windows.Forms.CheckBox()
        Me.EventText3 = New System.Windows.Forms.TextBox()
        Me.OutButton3 = New System.Windows.Forms.Button()
        Me.ReadOnly3 = New System.Windows.Forms.CheckBox()
        Me.EventText4 = New System.Windows.Forms.TextBox()
        Me.OutButton4 = New System.Windows.Forms.Button()
        Me.ReadOnly4 = New System.Windows.Forms.CheckBox()
        Me.EventText5 = New System.Windows.Forms.TextBox()
        Me.OutButton5 = New System.Windows.Forms.Button()
        Me.ReadOnly5 = New System.Windows.Forms.CheckBox()
        Me.EventText6 = New System.Windows.Forms.TextBox()
        Me.OutButton6 = New System.Windows.Forms.Button()
        Me.ReadOnly6 = New System.Windows.Forms.CheckBox()
        Me.EventText7 = New System.Windows.Forms.TextBox()
        Me.OutButton7 = New System.Windows.Forms.Button()
        Me.ReadOnly7 = New System.Windows.Forms.CheckBox()
        Me.EventText8 = New System.Windows.Forms.TextBox()
        Me.OutButton8 = New System.Windows.Forms.Button()
        Me.ReadOnly8 = New System.Windows.Forms.CheckBox()
        Me.EventText9 = New System.Windows.Forms.TextBox()
        Me.OutButton9 = New System.Windows.Forms.Button()
        Me.ReadOnly9 = New System.Windows.Forms.CheckBox()
        Me.TitleLbl = New System.Windows.Forms.Label()
        Me.AlmCkBx1 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx1 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx2 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx2 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx3 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx3 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx4 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx4 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx5 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx5 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx6 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx6 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx7 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx7 = New System.Windows.Forms.TextBox()
        Me.AlmCkBx8 = New System.Windows.Forms.CheckBox()
        Me.AlmTxBx8 = New System.Windows.Forms.TextBox()
        Me.F4TNamelbl = New System.Windows.Forms.Label()
        Me.NameTxtBx = New System.Windows.Forms.TextBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.CancelBut = New System.Windows.Forms.Button()
        Me.SetupTab.SuspendLayout()
        Me.ConfigPage.SuspendLayout()
        Me.EventsPage.SuspendLayout()
        Me.AlarmPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'SetupTab
        '
        Me.SetupTab.Controls.Add(Me.ConfigPage)
        Me.SetupTab.Controls.Add(Me.EventsPage)
        Me.SetupTab.Controls.Add(Me.AlarmPage)
        Me.SetupTab.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SetupTab.Location = New System.Drawing.Point(12, 14)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.Size = New System.Drawing.Size(776, 575)
        Me.SetupTab.TabIndex = 0
        Me.SetupTab.SelectedIndex = 0
        '
        'ConfigPage
        '
        Me.ConfigPage.Controls.Add(Me.ControlLbl)
        Me.ConfigPage.Controls.Add(Me.CtrlTypeCmBx)
        Me.ConfigPage.Controls.Add(Me.LimitCkBx)
        Me.ConfigPage.Controls.Add(Me.ProfileCkBx)
        Me.ConfigPage.Controls.Add(Me.CLPNamesLbl)
        Me.ConfigPage.Controls.Add(Me.LoopLbl1)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx1)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl1)
        Me.ConfigPage.Controls.Add(Me.LoopLbl2)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx2)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl2)
        Me.ConfigPage.Controls.Add(Me.LoopLbl3)
        Me.ConfigPage.Controls.Add(Me.CntrlTxBx3)
        Me.ConfigPage.Controls.Add(Me.CntrlUnitLbl3)
        Me.ConfigPage.Controls.Add(Me.AnalogSclLbl)
        Me.ConfigPage.Controls.Add(Me.InputScaleCmBx)
        Me.ConfigPage.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigPage.Location = New System.Drawing.Point(4, 34)
        Me.ConfigPage.Name = "ConfigPage"
        Me.ConfigPage.Size = New System.Drawing.Size(768, 537)
        Me.ConfigPage.TabIndex = 1
        Me.ConfigPage.Text = "Configuration"
        Me.ConfigPage.UseVisualStyleBackColor = True
        '
        'EventsPage
        '
        Me.EventsPage.Controls.Add(Me.Label8)
        Me.EventsPage.Controls.Add(Me.EventText1)
        Me.EventsPage.Controls.Add(Me.OutButton1)
        Me.EventsPage.Controls.Add(Me.ReadOnly1)
        Me.EventsPage.Controls.Add(Me.EventText2)
        Me.EventsPage.Controls.Add(Me.OutButton2)
        Me.EventsPage.Controls.Add(Me.ReadOnly2)
        Me.EventsPage.Controls.Add(Me.EventText3)
        Me.EventsPage.Controls.Add(Me.OutButton3)
        Me.EventsPage.Controls.Add(Me.ReadOnly3)
        Me.EventsPage.Controls.Add(Me.EventText4)
        Me.EventsPage.Controls.Add(Me.OutButton4)
        Me.EventsPage.Controls.Add(Me.ReadOnly4)
        Me.EventsPage.Controls.Add(Me.EventText5)
        Me.EventsPage.Controls.Add(Me.OutButton5)
        Me.EventsPage.Controls.Add(Me.ReadOnly5)
        Me.EventsPage.Controls.Add(Me.EventText6)
        Me.EventsPage.Controls.Add(Me.OutButton6)
        Me.EventsPage.Controls.Add(Me.ReadOnly6)
        Me.EventsPage.Controls.Add(Me.EventText7)
        Me.EventsPage.Controls.Add(Me.OutButton7)
        Me.EventsPage.Controls.Add(Me.ReadOnly7)
        Me.EventsPage.Controls.Add(Me.EventText8)
        Me.EventsPage.Controls.Add(Me.OutButton8)
        Me.EventsPage.Controls.Add(Me.ReadOnly8)
        Me.EventsPage.Controls.Add(Me.EventText9)
        Me.EventsPage.Controls.Add(Me.OutButton9)
        Me.EventsPage.Controls.Add(Me.ReadOnly9)
        Me.EventsPage.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventsPage.Location = New System.Drawing.Point(4, 34)
        Me.EventsPage.Name = "EventsPage"
        Me.EventsPage.Size = New System.Drawing.Size(768, 537)
        Me.EventsPage.TabIndex = 2
        Me.EventsPage.Text = "Events"
        Me.EventsPage.UseVisualStyleBackColor = True
        '
        'AlarmPage
        '
        Me.AlarmPage.Controls.Add(Me.TitleLbl)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx1)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx1)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx2)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx2)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx3)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx3)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx4)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx4)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx5)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx5)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx6)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx6)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx7)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx7)
        Me.AlarmPage.Controls.Add(Me.AlmCkBx8)
        Me.AlarmPage.Controls.Add(Me.AlmTxBx8)
        Me.AlarmPage.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmPage.Location = New System.Drawing.Point(4, 34)
        Me.AlarmPage.Name = "AlarmPage"
        Me.AlarmPage.Size = New System.Drawing.Size(768, 537)
        Me.AlarmPage.TabIndex = 3
        Me.AlarmPage.Text = "Alarms"
        Me.AlarmPage.UseVisualStyleBackColor = True
        '
        'ControlLbl
        '
        Me.ControlLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlLbl.Location = New System.Drawing.Point(20, 20)
        Me.ControlLbl.Name = "ControlLbl"
        Me.ControlLbl.Size = New System.Drawing.Size(190, 25)
        Me.ControlLbl.TabIndex = 4
        Me.ControlLbl.Text = "Controller Type"
        Me.ControlLbl.AutoSize = True
        '
        'CtrlTypeCmBx
        '
        Me.CtrlTypeCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtrlTypeCmBx.Location = New System.Drawing.Point(220, 16)
        Me.CtrlTypeCmBx.Name = "CtrlTypeCmBx"
        Me.CtrlTypeCmBx.Size = New System.Drawing.Size(260, 29)
        Me.CtrlTypeCmBx.TabIndex = 5
        Me.CtrlTypeCmBx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CtrlTypeCmBx.FormattingEnabled = True
        Me.CtrlTypeCmBx.Items.AddRange(New Object() {"Single Loop", "Cascade", "Two Loop", "One Loop Plus Cascade", "Three Loop"})
        '
        'LimitCkBx
        '
        Me.LimitCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LimitCkBx.Location = New System.Drawing.Point(500, 18)
        Me.LimitCkBx.Name = "LimitCkBx"
        Me.LimitCkBx.Size = New System.Drawing.Size(200, 25)
        Me.LimitCkBx.TabIndex = 6
        Me.LimitCkBx.Text = "Limit Control"
        Me.LimitCkBx.UseVisualStyleBackColor = True
        '
        'ProfileCkBx
        '
        Me.ProfileCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileCkBx.Location = New System.Drawing.Point(500, 52)
        Me.ProfileCkBx.Name = "ProfileCkBx"
        Me.ProfileCkBx.Size = New System.Drawing.Size(200, 25)
        Me.ProfileCkBx.TabIndex = 7
        Me.ProfileCkBx.Text = "Profile Used"
        Me.ProfileCkBx.UseVisualStyleBackColor = True
        '
        'CLPNamesLbl
        '
        Me.CLPNamesLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLPNamesLbl.Location = New System.Drawing.Point(220, 95)
        Me.CLPNamesLbl.Name = "CLPNamesLbl"
        Me.CLPNamesLbl.Size = New System.Drawing.Size(200, 25)
        Me.CLPNamesLbl.TabIndex = 8
        Me.CLPNamesLbl.Text = "Loop Names"
        Me.CLPNamesLbl.AutoSize = True
        '
        'LoopLbl1
        '
        Me.LoopLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopLbl1.Location = New System.Drawing.Point(20, 133)
        Me.LoopLbl1.Name = "LoopLbl1"
        Me.LoopLbl1.Size = New System.Drawing.Size(190, 25)
        Me.LoopLbl1.TabIndex = 9
        Me.LoopLbl1.Text = "Control Loop 1"
        Me.LoopLbl1.AutoSize = True
        '
        'CntrlTxBx1
        '
        Me.CntrlTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlTxBx1.Location = New System.Drawing.Point(220, 130)
        Me.CntrlTxBx1.Name = "CntrlTxBx1"
        Me.CntrlTxBx1.Size = New System.Drawing.Size(220, 29)
        Me.CntrlTxBx1.TabIndex = 10
        Me.CntrlTxBx1.Text = "Loop 1"
        '
        'CntrlUnitLbl1
        '
        Me.CntrlUnitLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlUnitLbl1.Location = New System.Drawing.Point(460, 133)
        Me.CntrlUnitLbl1.Name = "CntrlUnitLbl1"
        Me.CntrlUnitLbl1.Size = New System.Drawing.Size(80, 25)
        Me.CntrlUnitLbl1.TabIndex = 11
        Me.CntrlUnitLbl1.Text = Global.Microsoft.VisualBasic.ChrW(176) & "F"
        Me.CntrlUnitLbl1.AutoSize = True
        '
        'LoopLbl2
        '
        Me.LoopLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopLbl2.Location = New System.Drawing.Point(20, 193)
        Me.LoopLbl2.Name = "LoopLbl2"
        Me.LoopLbl2.Size = New System.Drawing.Size(190, 25)
        Me.LoopLbl2.TabIndex = 12
        Me.LoopLbl2.Text = "Control Loop 2"
        Me.LoopLbl2.AutoSize = True
        '
        'CntrlTxBx2
        '
        Me.CntrlTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlTxBx2.Location = New System.Drawing.Point(220, 190)
        Me.CntrlTxBx2.Name = "CntrlTxBx2"
        Me.CntrlTxBx2.Size = New System.Drawing.Size(220, 29)
        Me.CntrlTxBx2.TabIndex = 13
        Me.CntrlTxBx2.Text = "Loop 2"
        '
        'CntrlUnitLbl2
        '
        Me.CntrlUnitLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlUnitLbl2.Location = New System.Drawing.Point(460, 193)
        Me.CntrlUnitLbl2.Name = "CntrlUnitLbl2"
        Me.CntrlUnitLbl2.Size = New System.Drawing.Size(80, 25)
        Me.CntrlUnitLbl2.TabIndex = 14
        Me.CntrlUnitLbl2.Text = Global.Microsoft.VisualBasic.ChrW(176) & "F"
        Me.CntrlUnitLbl2.AutoSize = True
        '
        'LoopLbl3
        '
        Me.LoopLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopLbl3.Location = New System.Drawing.Point(20, 253)
        Me.LoopLbl3.Name = "LoopLbl3"
        Me.LoopLbl3.Size = New System.Drawing.Size(190, 25)
        Me.LoopLbl3.TabIndex = 15
        Me.LoopLbl3.Text = "Control Loop 3"
        Me.LoopLbl3.AutoSize = True
        '
        'CntrlTxBx3
        '
        Me.CntrlTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlTxBx3.Location = New System.Drawing.Point(220, 250)
        Me.CntrlTxBx3.Name = "CntrlTxBx3"
        Me.CntrlTxBx3.Size = New System.Drawing.Size(220, 29)
        Me.CntrlTxBx3.TabIndex = 16
        Me.CntrlTxBx3.Text = "Loop 3"
        '
        'CntrlUnitLbl3
        '
        Me.CntrlUnitLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CntrlUnitLbl3.Location = New System.Drawing.Point(460, 253)
        Me.CntrlUnitLbl3.Name = "CntrlUnitLbl3"
        Me.CntrlUnitLbl3.Size = New System.Drawing.Size(80, 25)
        Me.CntrlUnitLbl3.TabIndex = 17
        Me.CntrlUnitLbl3.Text = Global.Microsoft.VisualBasic.ChrW(176) & "F"
        Me.CntrlUnitLbl3.AutoSize = True
        '
        'AnalogSclLbl
        '
        Me.AnalogSclLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnalogSclLbl.Location = New System.Drawing.Point(20, 333)
        Me.AnalogSclLbl.Name = "AnalogSclLbl"
        Me.AnalogSclLbl.Size = New System.Drawing.Size(190, 25)
        Me.AnalogSclLbl.TabIndex = 18
        Me.AnalogSclLbl.Text = "Input Scale"
        Me.AnalogSclLbl.AutoSize = True
        '
        'InputScaleCmBx
        '
        Me.InputScaleCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InputScaleCmBx.Location = New System.Drawing.Point(220, 330)
        Me.InputScaleCmBx.Name = "InputScaleCmBx"
        Me.InputScaleCmBx.Size = New System.Drawing.Size(160, 29)
        Me.InputScaleCmBx.TabIndex = 19
        Me.InputScaleCmBx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InputScaleCmBx.FormattingEnabled = True
        Me.InputScaleCmBx.Items.AddRange(New Object() {"Whole", "Tenths", "Hundredths", "Thousandths"})
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(20, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(700, 25)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Event Output Name          Used            Read Only"
        Me.Label8.AutoSize = True
        '
        'EventText1
        '
        Me.EventText1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText1.Location = New System.Drawing.Point(20, 40)
        Me.EventText1.Name = "EventText1"
        Me.EventText1.Size = New System.Drawing.Size(240, 29)
        Me.EventText1.TabIndex = 21
        Me.EventText1.Text = "Event 1 Output"
        '
        'OutButton1
        '
        Me.OutButton1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton1.Location = New System.Drawing.Point(280, 36)
        Me.OutButton1.Name = "OutButton1"
        Me.OutButton1.Size = New System.Drawing.Size(120, 38)
        Me.OutButton1.TabIndex = 22
        Me.OutButton1.Text = "Used"
        Me.OutButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton1.UseVisualStyleBackColor = False
        '
        'ReadOnly1
        '
        Me.ReadOnly1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly1.Location = New System.Drawing.Point(430, 42)
        Me.ReadOnly1.Name = "ReadOnly1"
        Me.ReadOnly1.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly1.TabIndex = 23
        Me.ReadOnly1.Text = "Read Only"
        Me.ReadOnly1.UseVisualStyleBackColor = True
        '
        'EventText2
        '
        Me.EventText2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText2.Location = New System.Drawing.Point(20, 92)
        Me.EventText2.Name = "EventText2"
        Me.EventText2.Size = New System.Drawing.Size(240, 29)
        Me.EventText2.TabIndex = 24
        Me.EventText2.Text = "Event 2 Output"
        '
        'OutButton2
        '
        Me.OutButton2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton2.Location = New System.Drawing.Point(280, 88)
        Me.OutButton2.Name = "OutButton2"
        Me.OutButton2.Size = New System.Drawing.Size(120, 38)
        Me.OutButton2.TabIndex = 25
        Me.OutButton2.Text = "Used"
        Me.OutButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton2.UseVisualStyleBackColor = False
        '
        'ReadOnly2
        '
        Me.ReadOnly2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly2.Location = New System.Drawing.Point(430, 94)
        Me.ReadOnly2.Name = "ReadOnly2"
        Me.ReadOnly2.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly2.TabIndex = 26
        Me.ReadOnly2.Text = "Read Only"
        Me.ReadOnly2.UseVisualStyleBackColor = True
        '
        'EventText3
        '
        Me.EventText3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText3.Location = New System.Drawing.Point(20, 144)
        Me.EventText3.Name = "EventText3"
        Me.EventText3.Size = New System.Drawing.Size(240, 29)
        Me.EventText3.TabIndex = 27
        Me.EventText3.Text = "Event 3 Output"
        '
        'OutButton3
        '
        Me.OutButton3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton3.Location = New System.Drawing.Point(280, 140)
        Me.OutButton3.Name = "OutButton3"
        Me.OutButton3.Size = New System.Drawing.Size(120, 38)
        Me.OutButton3.TabIndex = 28
        Me.OutButton3.Text = "Used"
        Me.OutButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton3.UseVisualStyleBackColor = False
        '
        'ReadOnly3
        '
        Me.ReadOnly3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly3.Location = New System.Drawing.Point(430, 146)
        Me.ReadOnly3.Name = "ReadOnly3"
        Me.ReadOnly3.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly3.TabIndex = 29
        Me.ReadOnly3.Text = "Read Only"
        Me.ReadOnly3.UseVisualStyleBackColor = True
        '
        'EventText4
        '
        Me.EventText4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText4.Location = New System.Drawing.Point(20, 196)
        Me.EventText4.Name = "EventText4"
        Me.EventText4.Size = New System.Drawing.Size(240, 29)
        Me.EventText4.TabIndex = 30
        Me.EventText4.Text = "Event 4 Output"
        '
        'OutButton4
        '
        Me.OutButton4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton4.Location = New System.Drawing.Point(280, 192)
        Me.OutButton4.Name = "OutButton4"
        Me.OutButton4.Size = New System.Drawing.Size(120, 38)
        Me.OutButton4.TabIndex = 31
        Me.OutButton4.Text = "Used"
        Me.OutButton4.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton4.UseVisualStyleBackColor = False
        '
        'ReadOnly4
        '
        Me.ReadOnly4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly4.Location = New System.Drawing.Point(430, 198)
        Me.ReadOnly4.Name = "ReadOnly4"
        Me.ReadOnly4.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly4.TabIndex = 32
        Me.ReadOnly4.Text = "Read Only"
        Me.ReadOnly4.UseVisualStyleBackColor = True
        '
        'EventText5
        '
        Me.EventText5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText5.Location = New System.Drawing.Point(20, 248)
        Me.EventText5.Name = "EventText5"
        Me.EventText5.Size = New System.Drawing.Size(240, 29)
        Me.EventText5.TabIndex = 33
        Me.EventText5.Text = "Event 5 Output"
        '
        'OutButton5
        '
        Me.OutButton5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton5.Location = New System.Drawing.Point(280, 244)
        Me.OutButton5.Name = "OutButton5"
        Me.OutButton5.Size = New System.Drawing.Size(120, 38)
        Me.OutButton5.TabIndex = 34
        Me.OutButton5.Text = "Used"
        Me.OutButton5.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton5.UseVisualStyleBackColor = False
        '
        'ReadOnly5
        '
        Me.ReadOnly5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly5.Location = New System.Drawing.Point(430, 250)
        Me.ReadOnly5.Name = "ReadOnly5"
        Me.ReadOnly5.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly5.TabIndex = 35
        Me.ReadOnly5.Text = "Read Only"
        Me.ReadOnly5.UseVisualStyleBackColor = True
        '
        'EventText6
        '
        Me.EventText6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText6.Location = New System.Drawing.Point(20, 300)
        Me.EventText6.Name = "EventText6"
        Me.EventText6.Size = New System.Drawing.Size(240, 29)
        Me.EventText6.TabIndex = 36
        Me.EventText6.Text = "Event 6 Output"
        '
        'OutButton6
        '
        Me.OutButton6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton6.Location = New System.Drawing.Point(280, 296)
        Me.OutButton6.Name = "OutButton6"
        Me.OutButton6.Size = New System.Drawing.Size(120, 38)
        Me.OutButton6.TabIndex = 37
        Me.OutButton6.Text = "Used"
        Me.OutButton6.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton6.UseVisualStyleBackColor = False
        '
        'ReadOnly6
        '
        Me.ReadOnly6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly6.Location = New System.Drawing.Point(430, 302)
        Me.ReadOnly6.Name = "ReadOnly6"
        Me.ReadOnly6.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly6.TabIndex = 38
        Me.ReadOnly6.Text = "Read Only"
        Me.ReadOnly6.UseVisualStyleBackColor = True
        '
        'EventText7
        '
        Me.EventText7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText7.Location = New System.Drawing.Point(20, 352)
        Me.EventText7.Name = "EventText7"
        Me.EventText7.Size = New System.Drawing.Size(240, 29)
        Me.EventText7.TabIndex = 39
        Me.EventText7.Text = "Event 7 Output"
        '
        'OutButton7
        '
        Me.OutButton7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton7.Location = New System.Drawing.Point(280, 348)
        Me.OutButton7.Name = "OutButton7"
        Me.OutButton7.Size = New System.Drawing.Size(120, 38)
        Me.OutButton7.TabIndex = 40
        Me.OutButton7.Text = "Used"
        Me.OutButton7.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton7.UseVisualStyleBackColor = False
        '
        'ReadOnly7
        '
        Me.ReadOnly7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly7.Location = New System.Drawing.Point(430, 354)
        Me.ReadOnly7.Name = "ReadOnly7"
        Me.ReadOnly7.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly7.TabIndex = 41
        Me.ReadOnly7.Text = "Read Only"
        Me.ReadOnly7.UseVisualStyleBackColor = True
        '
        'EventText8
        '
        Me.EventText8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText8.Location = New System.Drawing.Point(20, 404)
        Me.EventText8.Name = "EventText8"
        Me.EventText8.Size = New System.Drawing.Size(240, 29)
        Me.EventText8.TabIndex = 42
        Me.EventText8.Text = "Event 8 Output"
        '
        'OutButton8
        '
        Me.OutButton8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton8.Location = New System.Drawing.Point(280, 400)
        Me.OutButton8.Name = "OutButton8"
        Me.OutButton8.Size = New System.Drawing.Size(120, 38)
        Me.OutButton8.TabIndex = 43
        Me.OutButton8.Text = "Used"
        Me.OutButton8.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton8.UseVisualStyleBackColor = False
        '
        'ReadOnly8
        '
        Me.ReadOnly8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly8.Location = New System.Drawing.Point(430, 406)
        Me.ReadOnly8.Name = "ReadOnly8"
        Me.ReadOnly8.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly8.TabIndex = 44
        Me.ReadOnly8.Text = "Read Only"
        Me.ReadOnly8.UseVisualStyleBackColor = True
        '
        'EventText9
        '
        Me.EventText9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EventText9.Location = New System.Drawing.Point(20, 456)
        Me.EventText9.Name = "EventText9"
        Me.EventText9.Size = New System.Drawing.Size(240, 29)
        Me.EventText9.TabIndex = 45
        Me.EventText9.Text = "Event 9 Output"
        '
        'OutButton9
        '
        Me.OutButton9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutButton9.Location = New System.Drawing.Point(280, 452)
        Me.OutButton9.Name = "OutButton9"
        Me.OutButton9.Size = New System.Drawing.Size(120, 38)
        Me.OutButton9.TabIndex = 46
        Me.OutButton9.Text = "Used"
        Me.OutButton9.BackColor = System.Drawing.Color.Gainsboro
        Me.OutButton9.UseVisualStyleBackColor = False
        '
        'ReadOnly9
        '
        Me.ReadOnly9.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReadOnly9.Location = New System.Drawing.Point(430, 458)
        Me.ReadOnly9.Name = "ReadOnly9"
        Me.ReadOnly9.Size = New System.Drawing.Size(140, 25)
        Me.ReadOnly9.TabIndex = 47
        Me.ReadOnly9.Text = "Read Only"
        Me.ReadOnly9.UseVisualStyleBackColor = True
        '
        'TitleLbl
        '
        Me.TitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLbl.Location = New System.Drawing.Point(20, 8)
        Me.TitleLbl.Name = "TitleLbl"
        Me.TitleLbl.Size = New System.Drawing.Size(700, 25)
        Me.TitleLbl.TabIndex = 48
        Me.TitleLbl.Text = "Alarm Used      Alarm Name"
        Me.TitleLbl.AutoSize = True
        '
        'AlmCkBx1
        '
        Me.AlmCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx1.Location = New System.Drawing.Point(20, 47)
        Me.AlmCkBx1.Name = "AlmCkBx1"
        Me.AlmCkBx1.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx1.TabIndex = 49
        Me.AlmCkBx1.Text = "Alarm 1"
        Me.AlmCkBx1.UseVisualStyleBackColor = True
        '
        'AlmTxBx1
        '
        Me.AlmTxBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx1.Location = New System.Drawing.Point(160, 45)
        Me.AlmTxBx1.Name = "AlmTxBx1"
        Me.AlmTxBx1.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx1.TabIndex = 50
        Me.AlmTxBx1.Text = "Alarm 1"
        '
        'AlmCkBx2
        '
        Me.AlmCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx2.Location = New System.Drawing.Point(20, 102)
        Me.AlmCkBx2.Name = "AlmCkBx2"
        Me.AlmCkBx2.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx2.TabIndex = 51
        Me.AlmCkBx2.Text = "Alarm 2"
        Me.AlmCkBx2.UseVisualStyleBackColor = True
        '
        'AlmTxBx2
        '
        Me.AlmTxBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx2.Location = New System.Drawing.Point(160, 100)
        Me.AlmTxBx2.Name = "AlmTxBx2"
        Me.AlmTxBx2.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx2.TabIndex = 52
        Me.AlmTxBx2.Text = "Alarm 2"
        '
        'AlmCkBx3
        '
        Me.AlmCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx3.Location = New System.Drawing.Point(20, 157)
        Me.AlmCkBx3.Name = "AlmCkBx3"
        Me.AlmCkBx3.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx3.TabIndex = 53
        Me.AlmCkBx3.Text = "Alarm 3"
        Me.AlmCkBx3.UseVisualStyleBackColor = True
        '
        'AlmTxBx3
        '
        Me.AlmTxBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx3.Location = New System.Drawing.Point(160, 155)
        Me.AlmTxBx3.Name = "AlmTxBx3"
        Me.AlmTxBx3.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx3.TabIndex = 54
        Me.AlmTxBx3.Text = "Alarm 3"
        '
        'AlmCkBx4
        '
        Me.AlmCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx4.Location = New System.Drawing.Point(20, 212)
        Me.AlmCkBx4.Name = "AlmCkBx4"
        Me.AlmCkBx4.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx4.TabIndex = 55
        Me.AlmCkBx4.Text = "Alarm 4"
        Me.AlmCkBx4.UseVisualStyleBackColor = True
        '
        'AlmTxBx4
        '
        Me.AlmTxBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx4.Location = New System.Drawing.Point(160, 210)
        Me.AlmTxBx4.Name = "AlmTxBx4"
        Me.AlmTxBx4.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx4.TabIndex = 56
        Me.AlmTxBx4.Text = "Alarm 4"
        '
        'AlmCkBx5
        '
        Me.AlmCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx5.Location = New System.Drawing.Point(20, 267)
        Me.AlmCkBx5.Name = "AlmCkBx5"
        Me.AlmCkBx5.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx5.TabIndex = 57
        Me.AlmCkBx5.Text = "Alarm 5"
        Me.AlmCkBx5.UseVisualStyleBackColor = True
        '
        'AlmTxBx5
        '
        Me.AlmTxBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx5.Location = New System.Drawing.Point(160, 265)
        Me.AlmTxBx5.Name = "AlmTxBx5"
        Me.AlmTxBx5.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx5.TabIndex = 58
        Me.AlmTxBx5.Text = "Alarm 5"
        '
        'AlmCkBx6
        '
        Me.AlmCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx6.Location = New System.Drawing.Point(20, 322)
        Me.AlmCkBx6.Name = "AlmCkBx6"
        Me.AlmCkBx6.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx6.TabIndex = 59
        Me.AlmCkBx6.Text = "Alarm 6"
        Me.AlmCkBx6.UseVisualStyleBackColor = True
        '
        'AlmTxBx6
        '
        Me.AlmTxBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx6.Location = New System.Drawing.Point(160, 320)
        Me.AlmTxBx6.Name = "AlmTxBx6"
        Me.AlmTxBx6.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx6.TabIndex = 60
        Me.AlmTxBx6.Text = "Alarm 6"
        '
        'AlmCkBx7
        '
        Me.AlmCkBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx7.Location = New System.Drawing.Point(20, 377)
        Me.AlmCkBx7.Name = "AlmCkBx7"
        Me.AlmCkBx7.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx7.TabIndex = 61
        Me.AlmCkBx7.Text = "Alarm 7"
        Me.AlmCkBx7.UseVisualStyleBackColor = True
        '
        'AlmTxBx7
        '
        Me.AlmTxBx7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx7.Location = New System.Drawing.Point(160, 375)
        Me.AlmTxBx7.Name = "AlmTxBx7"
        Me.AlmTxBx7.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx7.TabIndex = 62
        Me.AlmTxBx7.Text = "Alarm 7"
        '
        'AlmCkBx8
        '
        Me.AlmCkBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmCkBx8.Location = New System.Drawing.Point(20, 432)
        Me.AlmCkBx8.Name = "AlmCkBx8"
        Me.AlmCkBx8.Size = New System.Drawing.Size(120, 25)
        Me.AlmCkBx8.TabIndex = 63
        Me.AlmCkBx8.Text = "Alarm 8"
        Me.AlmCkBx8.UseVisualStyleBackColor = True
        '
        'AlmTxBx8
        '
        Me.AlmTxBx8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmTxBx8.Location = New System.Drawing.Point(160, 430)
        Me.AlmTxBx8.Name = "AlmTxBx8"
        Me.AlmTxBx8.Size = New System.Drawing.Size(300, 29)
        Me.AlmTxBx8.TabIndex = 64
        Me.AlmTxBx8.Text = "Alarm 8"
        '
        'F4TNamelbl
        '
        Me.F4TNamelbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4TNamelbl.Location = New System.Drawing.Point(20, 606)
        Me.F4TNamelbl.Name = "F4TNamelbl"
        Me.F4TNamelbl.Size = New System.Drawing.Size(120, 25)
        Me.F4TNamelbl.TabIndex = 65
        Me.F4TNamelbl.Text = "MCT4 Name"
        Me.F4TNamelbl.AutoSize = True
        '
        'NameTxtBx
        '
        Me.NameTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NameTxtBx.Location = New System.Drawing.Point(150, 603)
        Me.NameTxtBx.Name = "NameTxtBx"
        Me.NameTxtBx.Size = New System.Drawing.Size(300, 29)
        Me.NameTxtBx.TabIndex = 66
        Me.NameTxtBx.Text = "MCT4 Name"
        '
        'ExitButton
        '
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Location = New System.Drawing.Point(500, 595)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(140, 74)
        Me.ExitButton.TabIndex = 67
        Me.ExitButton.Text = "Save and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'CancelBut
        '
        Me.CancelBut.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBut.Location = New System.Drawing.Point(654, 595)
        Me.CancelBut.Name = "CancelBut"
        Me.CancelBut.Size = New System.Drawing.Size(122, 74)
        Me.CancelBut.TabIndex = 68
        Me.CancelBut.Text = "Cancel"
        Me.CancelBut.BackColor = System.Drawing.Color.Gainsboro
        Me.CancelBut.UseVisualStyleBackColor = False
        '
        'MCT4SetupEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(812, 676)
        Me.Controls.Add(Me.SetupTab)
        Me.Controls.Add(Me.F4TNamelbl)
        Me.Controls.Add(Me.NameTxtBx)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.CancelBut)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "MCT4SetupEdit"
        Me.Text = "MCT4 Setup Edit"
        Me.SetupTab.ResumeLayout(False)
        Me.ConfigPage.ResumeLayout(False)
        Me.ConfigPage.PerformLayout()
        Me.EventsPage.ResumeLayout(False)
        Me.EventsPage.PerformLayout()
        Me.AlarmPage.ResumeLayout(False)
        Me.AlarmPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents SetupTab As System.Windows.Forms.TabControl
    Friend WithEvents ConfigPage As System.Windows.Forms.TabPage
    Friend WithEvents EventsPage As System.Windows.Forms.TabPage
    Friend WithEvents AlarmPage As System.Windows.Forms.TabPage
    Friend WithEvents ControlLbl As System.Windows.Forms.Label
    Friend WithEvents CtrlTypeCmBx As System.Windows.Forms.ComboBox
    Friend WithEvents LimitCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents ProfileCkBx As System.Windows.Forms.CheckBox
    Friend WithEvents CLPNamesLbl As System.Windows.Forms.Label
    Friend WithEvents LoopLbl1 As System.Windows.Forms.Label
    Friend WithEvents CntrlTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents CntrlUnitLbl1 As System.Windows.Forms.Label
    Friend WithEvents LoopLbl2 As System.Windows.Forms.Label
    Friend WithEvents CntrlTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents CntrlUnitLbl2 As System.Windows.Forms.Label
    Friend WithEvents LoopLbl3 As System.Windows.Forms.Label
    Friend WithEvents CntrlTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents CntrlUnitLbl3 As System.Windows.Forms.Label
    Friend WithEvents AnalogSclLbl As System.Windows.Forms.Label
    Friend WithEvents InputScaleCmBx As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents EventText1 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton1 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly1 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText2 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton2 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly2 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText3 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton3 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly3 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText4 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton4 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly4 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText5 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton5 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly5 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText6 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton6 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly6 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText7 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton7 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly7 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText8 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton8 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly8 As System.Windows.Forms.CheckBox
    Friend WithEvents EventText9 As System.Windows.Forms.TextBox
    Friend WithEvents OutButton9 As System.Windows.Forms.Button
    Friend WithEvents ReadOnly9 As System.Windows.Forms.CheckBox
    Friend WithEvents TitleLbl As System.Windows.Forms.Label
    Friend WithEvents AlmCkBx1 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx2 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx3 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx4 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx5 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx5 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx6 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx6 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx7 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx7 As System.Windows.Forms.TextBox
    Friend WithEvents AlmCkBx8 As System.Windows.Forms.CheckBox
    Friend WithEvents AlmTxBx8 As System.Windows.Forms.TextBox
    Friend WithEvents F4TNamelbl As System.Windows.Forms.Label
    Friend WithEvents NameTxtBx As System.Windows.Forms.TextBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents CancelBut As System.Windows.Forms.Button
End Class
