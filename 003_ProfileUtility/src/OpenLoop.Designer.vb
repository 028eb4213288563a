<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OpenLoop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OpenLoop))
        Me.OpenLoopGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.TimeUnitLbl1 = New System.Windows.Forms.Label()
        Me.UnitLbl1 = New System.Windows.Forms.Label()
        Me.PCAlarmCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ClearErrorBtn1 = New System.Windows.Forms.Button()
        Me.OpenLoopStatusLbl1 = New System.Windows.Forms.Label()
        Me.LoopStatusLbl1 = New System.Windows.Forms.Label()
        Me.OpenLoopEnableCkBx1 = New System.Windows.Forms.CheckBox()
        Me.DevLbl1 = New System.Windows.Forms.Label()
        Me.LoopDevTxBx1 = New System.Windows.Forms.TextBox()
        Me.TimeLbl1 = New System.Windows.Forms.Label()
        Me.LoopTimeTxBx1 = New System.Windows.Forms.TextBox()
        Me.AlmSilenceBtn = New System.Windows.Forms.Button()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.OpenLoopGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.TimeUnitLbl2 = New System.Windows.Forms.Label()
        Me.UnitLbl2 = New System.Windows.Forms.Label()
        Me.PCAlarmCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ClearErrorBtn2 = New System.Windows.Forms.Button()
        Me.OpenLoopStatusLbl2 = New System.Windows.Forms.Label()
        Me.LoopStatusLbl2 = New System.Windows.Forms.Label()
        Me.OpenLoopEnableCkBx2 = New System.Windows.Forms.CheckBox()
        Me.DevLbl2 = New System.Windows.Forms.Label()
        Me.LoopDevTxBx2 = New System.Windows.Forms.TextBox()
        Me.TimeLbl2 = New System.Windows.Forms.Label()
        Me.LoopTimeTxBx2 = New System.Windows.Forms.TextBox()
        Me.OpenLoopGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.TimeUnitLbl3 = New System.Windows.Forms.Label()
        Me.UnitLbl3 = New System.Windows.Forms.Label()
        Me.PCAlarmCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ClearErrorBtn3 = New System.Windows.Forms.Button()
        Me.OpenLoopStatusLbl3 = New System.Windows.Forms.Label()
        Me.LoopStatusLbl3 = New System.Windows.Forms.Label()
        Me.OpenLoopEnableCkBx3 = New System.Windows.Forms.CheckBox()
        Me.DevLbl3 = New System.Windows.Forms.Label()
        Me.LoopDevTxBx3 = New System.Windows.Forms.TextBox()
        Me.TimeLbl3 = New System.Windows.Forms.Label()
        Me.LoopTimeTxBx3 = New System.Windows.Forms.TextBox()
        Me.OpenLoopGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.TimeUnitLbl4 = New System.Windows.Forms.Label()
        Me.UnitLbl4 = New System.Windows.Forms.Label()
        Me.PCAlarmCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ClearErrorBtn4 = New System.Windows.Forms.Button()
        Me.OpenLoopStatusLbl4 = New System.Windows.Forms.Label()
        Me.LoopStatusLbl4 = New System.Windows.Forms.Label()
        Me.OpenLoopEnableCkBx4 = New System.Windows.Forms.CheckBox()
        Me.DevLbl4 = New System.Windows.Forms.Label()
        Me.LoopDevTxBx4 = New System.Windows.Forms.TextBox()
        Me.TimeLbl4 = New System.Windows.Forms.Label()
        Me.LoopTimeTxBx4 = New System.Windows.Forms.TextBox()
        Me.OpenLoopGrpBx1.SuspendLayout()
        Me.OpenLoopGrpBx2.SuspendLayout()
        Me.OpenLoopGrpBx3.SuspendLayout()
        Me.OpenLoopGrpBx4.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenLoopGrpBx1
        '
        Me.OpenLoopGrpBx1.Controls.Add(Me.TimeUnitLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.UnitLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.PCAlarmCkBx1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.ClearErrorBtn1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.OpenLoopStatusLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.LoopStatusLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.OpenLoopEnableCkBx1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.DevLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.LoopDevTxBx1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.TimeLbl1)
        Me.OpenLoopGrpBx1.Controls.Add(Me.LoopTimeTxBx1)
        Me.OpenLoopGrpBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopGrpBx1.Location = New System.Drawing.Point(12, 14)
        Me.OpenLoopGrpBx1.Name = "OpenLoopGrpBx1"
        Me.OpenLoopGrpBx1.Size = New System.Drawing.Size(388, 222)
        Me.OpenLoopGrpBx1.TabIndex = 0
        Me.OpenLoopGrpBx1.TabStop = False
        Me.OpenLoopGrpBx1.Text = "Control Loop 1"
        '
        'TimeUnitLbl1
        '
        Me.TimeUnitLbl1.AutoSize = True
        Me.TimeUnitLbl1.Location = New System.Drawing.Point(244, 102)
        Me.TimeUnitLbl1.Name = "TimeUnitLbl1"
        Me.TimeUnitLbl1.Size = New System.Drawing.Size(29, 16)
        Me.TimeUnitLbl1.TabIndex = 11
        Me.TimeUnitLbl1.Text = "SEC"
        '
        'UnitLbl1
        '
        Me.UnitLbl1.AutoSize = True
        Me.UnitLbl1.Location = New System.Drawing.Point(244, 132)
        Me.UnitLbl1.Name = "UnitLbl1"
        Me.UnitLbl1.Size = New System.Drawing.Size(14, 16)
        Me.UnitLbl1.TabIndex = 10
        Me.UnitLbl1.Text = "F"
        '
        'PCAlarmCkBx1
        '
        Me.PCAlarmCkBx1.AutoSize = True
        Me.PCAlarmCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCAlarmCkBx1.Location = New System.Drawing.Point(35, 69)
        Me.PCAlarmCkBx1.Name = "PCAlarmCkBx1"
        Me.PCAlarmCkBx1.Size = New System.Drawing.Size(163, 20)
        Me.PCAlarmCkBx1.TabIndex = 9
        Me.PCAlarmCkBx1.Text = "Enable PC Audible Alarm"
        Me.PCAlarmCkBx1.UseVisualStyleBackColor = True
        '
        'ClearErrorBtn1
        '
        Me.ClearErrorBtn1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearErrorBtn1.Location = New System.Drawing.Point(291, 102)
        Me.ClearErrorBtn1.Name = "ClearErrorBtn1"
        Me.ClearErrorBtn1.Size = New System.Drawing.Size(87, 51)
        Me.ClearErrorBtn1.TabIndex = 6
        Me.ClearErrorBtn1.Text = "Clear Error"
        Me.ClearErrorBtn1.UseVisualStyleBackColor = True
        '
        'OpenLoopStatusLbl1
        '
        Me.OpenLoopStatusLbl1.AutoSize = True
        Me.OpenLoopStatusLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopStatusLbl1.ForeColor = System.Drawing.Color.Red
        Me.OpenLoopStatusLbl1.Location = New System.Drawing.Point(125, 180)
        Me.OpenLoopStatusLbl1.Name = "OpenLoopStatusLbl1"
        Me.OpenLoopStatusLbl1.Size = New System.Drawing.Size(97, 17)
        Me.OpenLoopStatusLbl1.TabIndex = 7
        Me.OpenLoopStatusLbl1.Text = "Reversed Loop"
        '
        'LoopStatusLbl1
        '
        Me.LoopStatusLbl1.AutoSize = True
        Me.LoopStatusLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopStatusLbl1.Location = New System.Drawing.Point(6, 180)
        Me.LoopStatusLbl1.Name = "LoopStatusLbl1"
        Me.LoopStatusLbl1.Size = New System.Drawing.Size(120, 17)
        Me.LoopStatusLbl1.TabIndex = 5
        Me.LoopStatusLbl1.Text = "Open Loop Status:"
        '
        'OpenLoopEnableCkBx1
        '
        Me.OpenLoopEnableCkBx1.AutoSize = True
        Me.OpenLoopEnableCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopEnableCkBx1.Location = New System.Drawing.Point(34, 25)
        Me.OpenLoopEnableCkBx1.Name = "OpenLoopEnableCkBx1"
        Me.OpenLoopEnableCkBx1.Size = New System.Drawing.Size(311, 30)
        Me.OpenLoopEnableCkBx1.TabIndex = 4
        Me.OpenLoopEnableCkBx1.Text = "Open Loop Detect Alarm Enable"
        Me.OpenLoopEnableCkBx1.UseVisualStyleBackColor = True
        '
        'DevLbl1
        '
        Me.DevLbl1.AutoSize = True
        Me.DevLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl1.Location = New System.Drawing.Point(6, 130)
        Me.DevLbl1.Name = "DevLbl1"
        Me.DevLbl1.Size = New System.Drawing.Size(170, 16)
        Me.DevLbl1.TabIndex = 3
        Me.DevLbl1.Text = "Open Loop Detect Deviation:"
        '
        'LoopDevTxBx1
        '
        Me.LoopDevTxBx1.Location = New System.Drawing.Point(181, 128)
        Me.LoopDevTxBx1.MaxLength = 6
        Me.LoopDevTxBx1.Name = "LoopDevTxBx1"
        Me.LoopDevTxBx1.Size = New System.Drawing.Size(62, 23)
        Me.LoopDevTxBx1.TabIndex = 2
        '
        'TimeLbl1
        '
        Me.TimeLbl1.AutoSize = True
        Me.TimeLbl1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLbl1.Location = New System.Drawing.Point(32, 100)
        Me.TimeLbl1.Name = "TimeLbl1"
        Me.TimeLbl1.Size = New System.Drawing.Size(144, 16)
        Me.TimeLbl1.TabIndex = 1
        Me.TimeLbl1.Text = "Open Loop Detect Time:"
        '
        'LoopTimeTxBx1
        '
        Me.LoopTimeTxBx1.Location = New System.Drawing.Point(181, 98)
        Me.LoopTimeTxBx1.MaxLength = 4
        Me.LoopTimeTxBx1.Name = "LoopTimeTxBx1"
        Me.LoopTimeTxBx1.Size = New System.Drawing.Size(62, 23)
        Me.LoopTimeTxBx1.TabIndex = 1
        '
        'AlmSilenceBtn
        '
        Me.AlmSilenceBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlmSilenceBtn.Location = New System.Drawing.Point(489, 675)
        Me.AlmSilenceBtn.Name = "AlmSilenceBtn"
        Me.AlmSilenceBtn.Size = New System.Drawing.Size(122, 75)
        Me.AlmSilenceBtn.TabIndex = 8
        Me.AlmSilenceBtn.Text = "Alarm Silence"
        Me.AlmSilenceBtn.UseVisualStyleBackColor = True
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(321, 675)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 76)
        Me.ReturnBtn.TabIndex = 172
        Me.ReturnBtn.Text = "Save and Exit"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 470)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(801, 64)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Info
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 545)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(789, 48)
        Me.Label2.TabIndex = 174
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Info
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 609)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(737, 48)
        Me.Label3.TabIndex = 175
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'OpenLoopGrpBx2
        '
        Me.OpenLoopGrpBx2.Controls.Add(Me.TimeUnitLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.UnitLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.PCAlarmCkBx2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.ClearErrorBtn2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.OpenLoopStatusLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.LoopStatusLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.OpenLoopEnableCkBx2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.DevLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.LoopDevTxBx2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.TimeLbl2)
        Me.OpenLoopGrpBx2.Controls.Add(Me.LoopTimeTxBx2)
        Me.OpenLoopGrpBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopGrpBx2.Location = New System.Drawing.Point(422, 14)
        Me.OpenLoopGrpBx2.Name = "OpenLoopGrpBx2"
        Me.OpenLoopGrpBx2.Size = New System.Drawing.Size(388, 216)
        Me.OpenLoopGrpBx2.TabIndex = 176
        Me.OpenLoopGrpBx2.TabStop = False
        Me.OpenLoopGrpBx2.Text = "Control Loop 1"
        '
        'TimeUnitLbl2
        '
        Me.TimeUnitLbl2.AutoSize = True
        Me.TimeUnitLbl2.Location = New System.Drawing.Point(244, 102)
        Me.TimeUnitLbl2.Name = "TimeUnitLbl2"
        Me.TimeUnitLbl2.Size = New System.Drawing.Size(29, 16)
        Me.TimeUnitLbl2.TabIndex = 11
        Me.TimeUnitLbl2.Text = "SEC"
        '
        'UnitLbl2
        '
        Me.UnitLbl2.AutoSize = True
        Me.UnitLbl2.Location = New System.Drawing.Point(244, 132)
        Me.UnitLbl2.Name = "UnitLbl2"
        Me.UnitLbl2.Size = New System.Drawing.Size(14, 16)
        Me.UnitLbl2.TabIndex = 10
        Me.UnitLbl2.Text = "F"
        '
        'PCAlarmCkBx2
        '
        Me.PCAlarmCkBx2.AutoSize = True
        Me.PCAlarmCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCAlarmCkBx2.Location = New System.Drawing.Point(35, 69)
        Me.PCAlarmCkBx2.Name = "PCAlarmCkBx2"
        Me.PCAlarmCkBx2.Size = New System.Drawing.Size(163, 20)
        Me.PCAlarmCkBx2.TabIndex = 9
        Me.PCAlarmCkBx2.Text = "Enable PC Audible Alarm"
        Me.PCAlarmCkBx2.UseVisualStyleBackColor = True
        '
        'ClearErrorBtn2
        '
        Me.ClearErrorBtn2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearErrorBtn2.Location = New System.Drawing.Point(291, 102)
        Me.ClearErrorBtn2.Name = "ClearErrorBtn2"
        Me.ClearErrorBtn2.Size = New System.Drawing.Size(87, 51)
        Me.ClearErrorBtn2.TabIndex = 6
        Me.ClearErrorBtn2.Text = "Clear Error"
        Me.ClearErrorBtn2.UseVisualStyleBackColor = True
        '
        'OpenLoopStatusLbl2
        '
        Me.OpenLoopStatusLbl2.AutoSize = True
        Me.OpenLoopStatusLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopStatusLbl2.ForeColor = System.Drawing.Color.Red
        Me.OpenLoopStatusLbl2.Location = New System.Drawing.Point(125, 180)
        Me.OpenLoopStatusLbl2.Name = "OpenLoopStatusLbl2"
        Me.OpenLoopStatusLbl2.Size = New System.Drawing.Size(97, 17)
        Me.OpenLoopStatusLbl2.TabIndex = 7
        Me.OpenLoopStatusLbl2.Text = "Reversed Loop"
        '
        'LoopStatusLbl2
        '
        Me.LoopStatusLbl2.AutoSize = True
        Me.LoopStatusLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopStatusLbl2.Location = New System.Drawing.Point(6, 180)
        Me.LoopStatusLbl2.Name = "LoopStatusLbl2"
        Me.LoopStatusLbl2.Size = New System.Drawing.Size(120, 17)
        Me.LoopStatusLbl2.TabIndex = 5
        Me.LoopStatusLbl2.Text = "Open Loop Status:"
        '
        'OpenLoopEnableCkBx2
        '
        Me.OpenLoopEnableCkBx2.AutoSize = True
        Me.OpenLoopEnableCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopEnableCkBx2.Location = New System.Drawing.Point(34, 25)
        Me.OpenLoopEnableCkBx2.Name = "OpenLoopEnableCkBx2"
        Me.OpenLoopEnableCkBx2.Size = New System.Drawing.Size(311, 30)
        Me.OpenLoopEnableCkBx2.TabIndex = 4
        Me.OpenLoopEnableCkBx2.Text = "Open Loop Detect Alarm Enable"
        Me.OpenLoopEnableCkBx2.UseVisualStyleBackColor = True
        '
        'DevLbl2
        '
        Me.DevLbl2.AutoSize = True
        Me.DevLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl2.Location = New System.Drawing.Point(6, 130)
        Me.DevLbl2.Name = "DevLbl2"
        Me.DevLbl2.Size = New System.Drawing.Size(170, 16)
        Me.DevLbl2.TabIndex = 3
        Me.DevLbl2.Text = "Open Loop Detect Deviation:"
        '
        'LoopDevTxBx2
        '
        Me.LoopDevTxBx2.Location = New System.Drawing.Point(181, 128)
        Me.LoopDevTxBx2.MaxLength = 6
        Me.LoopDevTxBx2.Name = "LoopDevTxBx2"
        Me.LoopDevTxBx2.Size = New System.Drawing.Size(62, 23)
        Me.LoopDevTxBx2.TabIndex = 2
        '
        'TimeLbl2
        '
        Me.TimeLbl2.AutoSize = True
        Me.TimeLbl2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLbl2.Location = New System.Drawing.Point(32, 100)
        Me.TimeLbl2.Name = "TimeLbl2"
        Me.TimeLbl2.Size = New System.Drawing.Size(144, 16)
        Me.TimeLbl2.TabIndex = 1
        Me.TimeLbl2.Text = "Open Loop Detect Time:"
        '
        'LoopTimeTxBx2
        '
        Me.LoopTimeTxBx2.Location = New System.Drawing.Point(181, 98)
        Me.LoopTimeTxBx2.MaxLength = 4
        Me.LoopTimeTxBx2.Name = "LoopTimeTxBx2"
        Me.LoopTimeTxBx2.Size = New System.Drawing.Size(62, 23)
        Me.LoopTimeTxBx2.TabIndex = 1
        '
        'OpenLoopGrpBx3
        '
        Me.OpenLoopGrpBx3.Controls.Add(Me.TimeUnitLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.UnitLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.PCAlarmCkBx3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.ClearErrorBtn3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.OpenLoopStatusLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.LoopStatusLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.OpenLoopEnableCkBx3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.DevLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.LoopDevTxBx3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.TimeLbl3)
        Me.OpenLoopGrpBx3.Controls.Add(Me.LoopTimeTxBx3)
        Me.OpenLoopGrpBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopGrpBx3.Location = New System.Drawing.Point(12, 237)
        Me.OpenLoopGrpBx3.Name = "OpenLoopGrpBx3"
        Me.OpenLoopGrpBx3.Size = New System.Drawing.Size(388, 216)
        Me.OpenLoopGrpBx3.TabIndex = 177
        Me.OpenLoopGrpBx3.TabStop = False
        Me.OpenLoopGrpBx3.Text = "Control Loop 1"
        '
        'TimeUnitLbl3
        '
        Me.TimeUnitLbl3.AutoSize = True
        Me.TimeUnitLbl3.Location = New System.Drawing.Point(244, 102)
        Me.TimeUnitLbl3.Name = "TimeUnitLbl3"
        Me.TimeUnitLbl3.Size = New System.Drawing.Size(29, 16)
        Me.TimeUnitLbl3.TabIndex = 11
        Me.TimeUnitLbl3.Text = "SEC"
        '
        'UnitLbl3
        '
        Me.UnitLbl3.AutoSize = True
        Me.UnitLbl3.Location = New System.Drawing.Point(244, 132)
        Me.UnitLbl3.Name = "UnitLbl3"
        Me.UnitLbl3.Size = New System.Drawing.Size(14, 16)
        Me.UnitLbl3.TabIndex = 10
        Me.UnitLbl3.Text = "F"
        '
        'PCAlarmCkBx3
        '
        Me.PCAlarmCkBx3.AutoSize = True
        Me.PCAlarmCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCAlarmCkBx3.Location = New System.Drawing.Point(35, 69)
        Me.PCAlarmCkBx3.Name = "PCAlarmCkBx3"
        Me.PCAlarmCkBx3.Size = New System.Drawing.Size(163, 20)
        Me.PCAlarmCkBx3.TabIndex = 9
        Me.PCAlarmCkBx3.Text = "Enable PC Audible Alarm"
        Me.PCAlarmCkBx3.UseVisualStyleBackColor = True
        '
        'ClearErrorBtn3
        '
        Me.ClearErrorBtn3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearErrorBtn3.Location = New System.Drawing.Point(291, 102)
        Me.ClearErrorBtn3.Name = "ClearErrorBtn3"
        Me.ClearErrorBtn3.Size = New System.Drawing.Size(87, 51)
        Me.ClearErrorBtn3.TabIndex = 6
        Me.ClearErrorBtn3.Text = "Clear Error"
        Me.ClearErrorBtn3.UseVisualStyleBackColor = True
        '
        'OpenLoopStatusLbl3
        '
        Me.OpenLoopStatusLbl3.AutoSize = True
        Me.OpenLoopStatusLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopStatusLbl3.ForeColor = System.Drawing.Color.Red
        Me.OpenLoopStatusLbl3.Location = New System.Drawing.Point(125, 180)
        Me.OpenLoopStatusLbl3.Name = "OpenLoopStatusLbl3"
        Me.OpenLoopStatusLbl3.Size = New System.Drawing.Size(97, 17)
        Me.OpenLoopStatusLbl3.TabIndex = 7
        Me.OpenLoopStatusLbl3.Text = "Reversed Loop"
        '
        'LoopStatusLbl3
        '
        Me.LoopStatusLbl3.AutoSize = True
        Me.LoopStatusLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopStatusLbl3.Location = New System.Drawing.Point(6, 180)
        Me.LoopStatusLbl3.Name = "LoopStatusLbl3"
        Me.LoopStatusLbl3.Size = New System.Drawing.Size(120, 17)
        Me.LoopStatusLbl3.TabIndex = 5
        Me.LoopStatusLbl3.Text = "Open Loop Status:"
        '
        'OpenLoopEnableCkBx3
        '
        Me.OpenLoopEnableCkBx3.AutoSize = True
        Me.OpenLoopEnableCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopEnableCkBx3.Location = New System.Drawing.Point(34, 25)
        Me.OpenLoopEnableCkBx3.Name = "OpenLoopEnableCkBx3"
        Me.OpenLoopEnableCkBx3.Size = New System.Drawing.Size(311, 30)
        Me.OpenLoopEnableCkBx3.TabIndex = 4
        Me.OpenLoopEnableCkBx3.Text = "Open Loop Detect Alarm Enable"
        Me.OpenLoopEnableCkBx3.UseVisualStyleBackColor = True
        '
        'DevLbl3
        '
        Me.DevLbl3.AutoSize = True
        Me.DevLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl3.Location = New System.Drawing.Point(6, 130)
        Me.DevLbl3.Name = "DevLbl3"
        Me.DevLbl3.Size = New System.Drawing.Size(170, 16)
        Me.DevLbl3.TabIndex = 3
        Me.DevLbl3.Text = "Open Loop Detect Deviation:"
        '
        'LoopDevTxBx3
        '
        Me.LoopDevTxBx3.Location = New System.Drawing.Point(181, 128)
        Me.LoopDevTxBx3.MaxLength = 6
        Me.LoopDevTxBx3.Name = "LoopDevTxBx3"
        Me.LoopDevTxBx3.Size = New System.Drawing.Size(62, 23)
        Me.LoopDevTxBx3.TabIndex = 2
        '
        'TimeLbl3
        '
        Me.TimeLbl3.AutoSize = True
        Me.TimeLbl3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLbl3.Location = New System.Drawing.Point(32, 100)
        Me.TimeLbl3.Name = "TimeLbl3"
        Me.TimeLbl3.Size = New System.Drawing.Size(144, 16)
        Me.TimeLbl3.TabIndex = 1
        Me.TimeLbl3.Text = "Open Loop Detect Time:"
        '
        'LoopTimeTxBx3
        '
        Me.LoopTimeTxBx3.Location = New System.Drawing.Point(181, 98)
        Me.LoopTimeTxBx3.MaxLength = 4
        Me.LoopTimeTxBx3.Name = "LoopTimeTxBx3"
        Me.LoopTimeTxBx3.Size = New System.Drawing.Size(62, 23)
        Me.LoopTimeTxBx3.TabIndex = 1
        '
        'OpenLoopGrpBx4
        '
        Me.OpenLoopGrpBx4.Controls.Add(Me.TimeUnitLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.UnitLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.PCAlarmCkBx4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.ClearErrorBtn4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.OpenLoopStatusLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.LoopStatusLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.OpenLoopEnableCkBx4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.DevLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.LoopDevTxBx4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.TimeLbl4)
        Me.OpenLoopGrpBx4.Controls.Add(Me.LoopTimeTxBx4)
        Me.OpenLoopGrpBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopGrpBx4.Location = New System.Drawing.Point(422, 237)
        Me.OpenLoopGrpBx4.Name = "OpenLoopGrpBx4"
        Me.OpenLoopGrpBx4.Size = New System.Drawing.Size(388, 216)
        Me.OpenLoopGrpBx4.TabIndex = 178
        Me.OpenLoopGrpBx4.TabStop = False
        Me.OpenLoopGrpBx4.Text = "Control Loop 1"
        '
        'TimeUnitLbl4
        '
        Me.TimeUnitLbl4.AutoSize = True
        Me.TimeUnitLbl4.Location = New System.Drawing.Point(244, 102)
        Me.TimeUnitLbl4.Name = "TimeUnitLbl4"
        Me.TimeUnitLbl4.Size = New System.Drawing.Size(29, 16)
        Me.TimeUnitLbl4.TabIndex = 11
        Me.TimeUnitLbl4.Text = "SEC"
        '
        'UnitLbl4
        '
        Me.UnitLbl4.AutoSize = True
        Me.UnitLbl4.Location = New System.Drawing.Point(244, 132)
        Me.UnitLbl4.Name = "UnitLbl4"
        Me.UnitLbl4.Size = New System.Drawing.Size(14, 16)
        Me.UnitLbl4.TabIndex = 10
        Me.UnitLbl4.Text = "F"
        '
        'PCAlarmCkBx4
        '
        Me.PCAlarmCkBx4.AutoSize = True
        Me.PCAlarmCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCAlarmCkBx4.Location = New System.Drawing.Point(35, 69)
        Me.PCAlarmCkBx4.Name = "PCAlarmCkBx4"
        Me.PCAlarmCkBx4.Size = New System.Drawing.Size(163, 20)
        Me.PCAlarmCkBx4.TabIndex = 9
        Me.PCAlarmCkBx4.Text = "Enable PC Audible Alarm"
        Me.PCAlarmCkBx4.UseVisualStyleBackColor = True
        '
        'ClearErrorBtn4
        '
        Me.ClearErrorBtn4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearErrorBtn4.Location = New System.Drawing.Point(291, 102)
        Me.ClearErrorBtn4.Name = "ClearErrorBtn4"
        Me.ClearErrorBtn4.Size = New System.Drawing.Size(87, 51)
        Me.ClearErrorBtn4.TabIndex = 6
        Me.ClearErrorBtn4.Text = "Clear Error"
        Me.ClearErrorBtn4.UseVisualStyleBackColor = True
        '
        'OpenLoopStatusLbl4
        '
        Me.OpenLoopStatusLbl4.AutoSize = True
        Me.OpenLoopStatusLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopStatusLbl4.ForeColor = System.Drawing.Color.Red
        Me.OpenLoopStatusLbl4.Location = New System.Drawing.Point(125, 180)
        Me.OpenLoopStatusLbl4.Name = "OpenLoopStatusLbl4"
        Me.OpenLoopStatusLbl4.Size = New System.Drawing.Size(97, 17)
        Me.OpenLoopStatusLbl4.TabIndex = 7
        Me.OpenLoopStatusLbl4.Text = "Reversed Loop"
        '
        'LoopStatusLbl4
        '
        Me.LoopStatusLbl4.AutoSize = True
        Me.LoopStatusLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoopStatusLbl4.Location = New System.Drawing.Point(6, 180)
        Me.LoopStatusLbl4.Name = "LoopStatusLbl4"
        Me.LoopStatusLbl4.Size = New System.Drawing.Size(120, 17)
        Me.LoopStatusLbl4.TabIndex = 5
        Me.LoopStatusLbl4.Text = "Open Loop Status:"
        '
        'OpenLoopEnableCkBx4
        '
        Me.OpenLoopEnableCkBx4.AutoSize = True
        Me.OpenLoopEnableCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpenLoopEnableCkBx4.Location = New System.Drawing.Point(34, 25)
        Me.OpenLoopEnableCkBx4.Name = "OpenLoopEnableCkBx4"
        Me.OpenLoopEnableCkBx4.Size = New System.Drawing.Size(311, 30)
        Me.OpenLoopEnableCkBx4.TabIndex = 4
        Me.OpenLoopEnableCkBx4.Text = "Open Loop Detect Alarm Enable"
        Me.OpenLoopEnableCkBx4.UseVisualStyleBackColor = True
        '
        'DevLbl4
        '
        Me.DevLbl4.AutoSize = True
        Me.DevLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DevLbl4.Location = New System.Drawing.Point(6, 130)
        Me.DevLbl4.Name = "DevLbl4"
        Me.DevLbl4.Size = New System.Drawing.Size(170, 16)
        Me.DevLbl4.TabIndex = 3
        Me.DevLbl4.Text = "Open Loop Detect Deviation:"
        '
        'LoopDevTxBx4
        '
        Me.LoopDevTxBx4.Location = New System.Drawing.Point(181, 128)
        Me.LoopDevTxBx4.MaxLength = 6
        Me.LoopDevTxBx4.Name = "LoopDevTxBx4"
        Me.LoopDevTxBx4.Size = New System.Drawing.Size(62, 23)
        Me.LoopDevTxBx4.TabIndex = 2
        '
        'TimeLbl4
        '
        Me.TimeLbl4.AutoSize = True
        Me.TimeLbl4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TimeLbl4.Location = New System.Drawing.Point(32, 100)
        Me.TimeLbl4.Name = "TimeLbl4"
        Me.TimeLbl4.Size = New System.Drawing.Size(144, 16)
        Me.TimeLbl4.TabIndex = 1
        Me.TimeLbl4.Text = "Open Loop Detect Time:"
        '
        'LoopTimeTxBx4
        '
        Me.LoopTimeTxBx4.Location = New System.Drawing.Point(181, 98)
        Me.LoopTimeTxBx4.MaxLength = 4
        Me.LoopTimeTxBx4.Name = "LoopTimeTxBx4"
        Me.LoopTimeTxBx4.Size = New System.Drawing.Size(62, 23)
        Me.LoopTimeTxBx4.TabIndex = 1
        '
        'OpenLoop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(839, 764)
        Me.Controls.Add(Me.OpenLoopGrpBx4)
        Me.Controls.Add(Me.OpenLoopGrpBx3)
        Me.Controls.Add(Me.OpenLoopGrpBx2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.AlmSilenceBtn)
        Me.Controls.Add(Me.OpenLoopGrpBx1)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OpenLoop"
        Me.Text = "Open Loop Detect Alarm"
        Me.OpenLoopGrpBx1.ResumeLayout(False)
        Me.OpenLoopGrpBx1.PerformLayout()
        Me.OpenLoopGrpBx2.ResumeLayout(False)
        Me.OpenLoopGrpBx2.PerformLayout()
        Me.OpenLoopGrpBx3.ResumeLayout(False)
        Me.OpenLoopGrpBx3.PerformLayout()
        Me.OpenLoopGrpBx4.ResumeLayout(False)
        Me.OpenLoopGrpBx4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenLoopGrpBx1 As System.Windows.Forms.GroupBox
    Friend WithEvents AlmSilenceBtn As System.Windows.Forms.Button
    Friend WithEvents OpenLoopStatusLbl1 As System.Windows.Forms.Label
    Friend WithEvents ClearErrorBtn1 As System.Windows.Forms.Button
    Friend WithEvents LoopStatusLbl1 As System.Windows.Forms.Label
    Friend WithEvents OpenLoopEnableCkBx1 As System.Windows.Forms.CheckBox
    Friend WithEvents DevLbl1 As System.Windows.Forms.Label
    Friend WithEvents LoopDevTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents TimeLbl1 As System.Windows.Forms.Label
    Friend WithEvents LoopTimeTxBx1 As System.Windows.Forms.TextBox
    Friend WithEvents PCAlarmCkBx1 As System.Windows.Forms.CheckBox
    Friend WithEvents ReturnBtn As System.Windows.Forms.Button
    Friend WithEvents TimeUnitLbl1 As System.Windows.Forms.Label
    Friend WithEvents UnitLbl1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents OpenLoopGrpBx2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeUnitLbl2 As System.Windows.Forms.Label
    Friend WithEvents UnitLbl2 As System.Windows.Forms.Label
    Friend WithEvents PCAlarmCkBx2 As System.Windows.Forms.CheckBox
    Friend WithEvents ClearErrorBtn2 As System.Windows.Forms.Button
    Friend WithEvents OpenLoopStatusLbl2 As System.Windows.Forms.Label
    Friend WithEvents LoopStatusLbl2 As System.Windows.Forms.Label
    Friend WithEvents OpenLoopEnableCkBx2 As System.Windows.Forms.CheckBox
    Friend WithEvents DevLbl2 As System.Windows.Forms.Label
    Friend WithEvents LoopDevTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents TimeLbl2 As System.Windows.Forms.Label
    Friend WithEvents LoopTimeTxBx2 As System.Windows.Forms.TextBox
    Friend WithEvents OpenLoopGrpBx3 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeUnitLbl3 As System.Windows.Forms.Label
    Friend WithEvents UnitLbl3 As System.Windows.Forms.Label
    Friend WithEvents PCAlarmCkBx3 As System.Windows.Forms.CheckBox
    Friend WithEvents ClearErrorBtn3 As System.Windows.Forms.Button
    Friend WithEvents OpenLoopStatusLbl3 As System.Windows.Forms.Label
    Friend WithEvents LoopStatusLbl3 As System.Windows.Forms.Label
    Friend WithEvents OpenLoopEnableCkBx3 As System.Windows.Forms.CheckBox
    Friend WithEvents DevLbl3 As System.Windows.Forms.Label
    Friend WithEvents LoopDevTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents TimeLbl3 As System.Windows.Forms.Label
    Friend WithEvents LoopTimeTxBx3 As System.Windows.Forms.TextBox
    Friend WithEvents OpenLoopGrpBx4 As System.Windows.Forms.GroupBox
    Friend WithEvents TimeUnitLbl4 As System.Windows.Forms.Label
    Friend WithEvents UnitLbl4 As System.Windows.Forms.Label
    Friend WithEvents PCAlarmCkBx4 As System.Windows.Forms.CheckBox
    Friend WithEvents ClearErrorBtn4 As System.Windows.Forms.Button
    Friend WithEvents OpenLoopStatusLbl4 As System.Windows.Forms.Label
    Friend WithEvents LoopStatusLbl4 As System.Windows.Forms.Label
    Friend WithEvents OpenLoopEnableCkBx4 As System.Windows.Forms.CheckBox
    Friend WithEvents DevLbl4 As System.Windows.Forms.Label
    Friend WithEvents LoopDevTxBx4 As System.Windows.Forms.TextBox
    Friend WithEvents TimeLbl4 As System.Windows.Forms.Label
    Friend WithEvents LoopTimeTxBx4 As System.Windows.Forms.TextBox
End Class
