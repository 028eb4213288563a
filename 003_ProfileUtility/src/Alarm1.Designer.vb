<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Alarm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Alarm1))
        Me.ResetAlarm1 = New System.Windows.Forms.Button()
        Me.HighAlarm1 = New System.Windows.Forms.Button()
        Me.LowAlarm1 = New System.Windows.Forms.Button()
        Me.HighAlarmLabel1 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel1 = New System.Windows.Forms.Label()
        Me.AlarmStatus1 = New System.Windows.Forms.Label()
        Me.AlarmLabel1 = New System.Windows.Forms.Label()
        Me.ResetAlarm2 = New System.Windows.Forms.Button()
        Me.HighAlarm2 = New System.Windows.Forms.Button()
        Me.LowAlarm2 = New System.Windows.Forms.Button()
        Me.HighAlarmLabel2 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel2 = New System.Windows.Forms.Label()
        Me.AlarmStatus2 = New System.Windows.Forms.Label()
        Me.AlarmLabel2 = New System.Windows.Forms.Label()
        Me.ResetAlarm3 = New System.Windows.Forms.Button()
        Me.HighAlarm3 = New System.Windows.Forms.Button()
        Me.LowAlarm3 = New System.Windows.Forms.Button()
        Me.AlarmStatus3 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel3 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel3 = New System.Windows.Forms.Label()
        Me.AlarmLabel3 = New System.Windows.Forms.Label()
        Me.ResetAlarm4 = New System.Windows.Forms.Button()
        Me.HighAlarm4 = New System.Windows.Forms.Button()
        Me.LowAlarm4 = New System.Windows.Forms.Button()
        Me.AlarmStatus4 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel4 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel4 = New System.Windows.Forms.Label()
        Me.AlarmLabel4 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.AlarmGrpBx2 = New System.Windows.Forms.GroupBox()
        Me.AlarmGrpBx1 = New System.Windows.Forms.GroupBox()
        Me.AlarmGrpBx4 = New System.Windows.Forms.GroupBox()
        Me.AlarmGrpBx3 = New System.Windows.Forms.GroupBox()
        Me.AlarmGrpBx2.SuspendLayout()
        Me.AlarmGrpBx1.SuspendLayout()
        Me.AlarmGrpBx4.SuspendLayout()
        Me.AlarmGrpBx3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResetAlarm1
        '
        Me.ResetAlarm1.AutoSize = True
        Me.ResetAlarm1.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm1.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm1.Name = "ResetAlarm1"
        Me.ResetAlarm1.Size = New System.Drawing.Size(122, 68)
        Me.ResetAlarm1.TabIndex = 218
        Me.ResetAlarm1.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 1"
        Me.ResetAlarm1.UseVisualStyleBackColor = True
        '
        'HighAlarm1
        '
        Me.HighAlarm1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.HighAlarm1.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm1.Location = New System.Drawing.Point(14, 54)
        Me.HighAlarm1.Name = "HighAlarm1"
        Me.HighAlarm1.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm1.TabIndex = 217
        Me.HighAlarm1.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm1.UseVisualStyleBackColor = True
        '
        'LowAlarm1
        '
        Me.LowAlarm1.AutoSize = True
        Me.LowAlarm1.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm1.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm1.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm1.Name = "LowAlarm1"
        Me.LowAlarm1.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm1.TabIndex = 172
        Me.LowAlarm1.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm1.UseVisualStyleBackColor = True
        '
        'HighAlarmLabel1
        '
        Me.HighAlarmLabel1.AutoSize = True
        Me.HighAlarmLabel1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel1.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HighAlarmLabel1.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel1.Name = "HighAlarmLabel1"
        Me.HighAlarmLabel1.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel1.TabIndex = 216
        Me.HighAlarmLabel1.Text = "XXXXXX"
        Me.HighAlarmLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel1
        '
        Me.LowAlarmLabel1.AutoSize = True
        Me.LowAlarmLabel1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel1.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LowAlarmLabel1.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel1.Name = "LowAlarmLabel1"
        Me.LowAlarmLabel1.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel1.TabIndex = 215
        Me.LowAlarmLabel1.Text = "XXXXXX"
        Me.LowAlarmLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmStatus1
        '
        Me.AlarmStatus1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus1.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus1.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus1.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus1.Name = "AlarmStatus1"
        Me.AlarmStatus1.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus1.TabIndex = 214
        Me.AlarmStatus1.Text = "Alarm Status"
        Me.AlarmStatus1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AlarmLabel1
        '
        Me.AlarmLabel1.AutoSize = True
        Me.AlarmLabel1.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel1.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel1.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel1.Name = "AlarmLabel1"
        Me.AlarmLabel1.Size = New System.Drawing.Size(118, 21)
        Me.AlarmLabel1.TabIndex = 166
        Me.AlarmLabel1.Text = "Alarm 1 Status"
        Me.AlarmLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm2
        '
        Me.ResetAlarm2.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm2.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm2.Name = "ResetAlarm2"
        Me.ResetAlarm2.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm2.TabIndex = 219
        Me.ResetAlarm2.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 2"
        Me.ResetAlarm2.UseVisualStyleBackColor = True
        '
        'HighAlarm2
        '
        Me.HighAlarm2.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm2.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm2.Name = "HighAlarm2"
        Me.HighAlarm2.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm2.TabIndex = 218
        Me.HighAlarm2.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm2.UseVisualStyleBackColor = True
        '
        'LowAlarm2
        '
        Me.LowAlarm2.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm2.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm2.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm2.Name = "LowAlarm2"
        Me.LowAlarm2.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm2.TabIndex = 217
        Me.LowAlarm2.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm2.UseVisualStyleBackColor = True
        '
        'HighAlarmLabel2
        '
        Me.HighAlarmLabel2.AutoSize = True
        Me.HighAlarmLabel2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel2.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel2.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel2.Name = "HighAlarmLabel2"
        Me.HighAlarmLabel2.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel2.TabIndex = 217
        Me.HighAlarmLabel2.Text = "XXXXXX"
        Me.HighAlarmLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel2
        '
        Me.LowAlarmLabel2.AutoSize = True
        Me.LowAlarmLabel2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel2.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel2.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel2.Name = "LowAlarmLabel2"
        Me.LowAlarmLabel2.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel2.TabIndex = 216
        Me.LowAlarmLabel2.Text = "XXXXXX"
        Me.LowAlarmLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmStatus2
        '
        Me.AlarmStatus2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus2.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus2.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus2.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus2.Name = "AlarmStatus2"
        Me.AlarmStatus2.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus2.TabIndex = 215
        Me.AlarmStatus2.Text = "Alarm Status"
        Me.AlarmStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AlarmLabel2
        '
        Me.AlarmLabel2.AutoSize = True
        Me.AlarmLabel2.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel2.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel2.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel2.Name = "AlarmLabel2"
        Me.AlarmLabel2.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel2.TabIndex = 167
        Me.AlarmLabel2.Text = "Alarm 2 Status"
        Me.AlarmLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm3
        '
        Me.ResetAlarm3.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm3.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm3.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm3.Name = "ResetAlarm3"
        Me.ResetAlarm3.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm3.TabIndex = 220
        Me.ResetAlarm3.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 3"
        Me.ResetAlarm3.UseVisualStyleBackColor = True
        '
        'HighAlarm3
        '
        Me.HighAlarm3.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm3.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm3.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm3.Name = "HighAlarm3"
        Me.HighAlarm3.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm3.TabIndex = 219
        Me.HighAlarm3.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm3.UseVisualStyleBackColor = True
        '
        'LowAlarm3
        '
        Me.LowAlarm3.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm3.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm3.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm3.Name = "LowAlarm3"
        Me.LowAlarm3.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm3.TabIndex = 218
        Me.LowAlarm3.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm3.UseVisualStyleBackColor = True
        '
        'AlarmStatus3
        '
        Me.AlarmStatus3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus3.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus3.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus3.Name = "AlarmStatus3"
        Me.AlarmStatus3.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus3.TabIndex = 217
        Me.AlarmStatus3.Text = "Alarm Status"
        Me.AlarmStatus3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HighAlarmLabel3
        '
        Me.HighAlarmLabel3.AutoSize = True
        Me.HighAlarmLabel3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel3.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel3.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel3.Name = "HighAlarmLabel3"
        Me.HighAlarmLabel3.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel3.TabIndex = 217
        Me.HighAlarmLabel3.Text = "XXXXXX"
        Me.HighAlarmLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel3
        '
        Me.LowAlarmLabel3.AutoSize = True
        Me.LowAlarmLabel3.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel3.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel3.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel3.Name = "LowAlarmLabel3"
        Me.LowAlarmLabel3.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel3.TabIndex = 216
        Me.LowAlarmLabel3.Text = "XXXXXX"
        Me.LowAlarmLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmLabel3
        '
        Me.AlarmLabel3.AutoSize = True
        Me.AlarmLabel3.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel3.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel3.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel3.Name = "AlarmLabel3"
        Me.AlarmLabel3.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel3.TabIndex = 167
        Me.AlarmLabel3.Text = "Alarm 3 Status"
        Me.AlarmLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm4
        '
        Me.ResetAlarm4.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm4.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm4.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm4.Name = "ResetAlarm4"
        Me.ResetAlarm4.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm4.TabIndex = 221
        Me.ResetAlarm4.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 4"
        Me.ResetAlarm4.UseVisualStyleBackColor = True
        '
        'HighAlarm4
        '
        Me.HighAlarm4.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm4.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm4.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm4.Name = "HighAlarm4"
        Me.HighAlarm4.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm4.TabIndex = 220
        Me.HighAlarm4.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm4.UseVisualStyleBackColor = True
        '
        'LowAlarm4
        '
        Me.LowAlarm4.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm4.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm4.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm4.Name = "LowAlarm4"
        Me.LowAlarm4.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm4.TabIndex = 219
        Me.LowAlarm4.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm4.UseVisualStyleBackColor = True
        '
        'AlarmStatus4
        '
        Me.AlarmStatus4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus4.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus4.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus4.Name = "AlarmStatus4"
        Me.AlarmStatus4.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus4.TabIndex = 218
        Me.AlarmStatus4.Text = "Alarm Status"
        Me.AlarmStatus4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HighAlarmLabel4
        '
        Me.HighAlarmLabel4.AutoSize = True
        Me.HighAlarmLabel4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel4.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HighAlarmLabel4.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel4.Name = "HighAlarmLabel4"
        Me.HighAlarmLabel4.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel4.TabIndex = 217
        Me.HighAlarmLabel4.Text = "XXXXXX"
        Me.HighAlarmLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel4
        '
        Me.LowAlarmLabel4.AutoSize = True
        Me.LowAlarmLabel4.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel4.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel4.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel4.Name = "LowAlarmLabel4"
        Me.LowAlarmLabel4.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel4.TabIndex = 216
        Me.LowAlarmLabel4.Text = "XXXXXX"
        Me.LowAlarmLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmLabel4
        '
        Me.AlarmLabel4.AutoSize = True
        Me.AlarmLabel4.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel4.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel4.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel4.Name = "AlarmLabel4"
        Me.AlarmLabel4.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel4.TabIndex = 167
        Me.AlarmLabel4.Text = "Alarm 4 Status"
        Me.AlarmLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(230, 622)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 57)
        Me.ReturnBtn.TabIndex = 171
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'AlarmGrpBx2
        '
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmStatus2)
        Me.AlarmGrpBx2.Controls.Add(Me.HighAlarm2)
        Me.AlarmGrpBx2.Controls.Add(Me.AlarmLabel2)
        Me.AlarmGrpBx2.Controls.Add(Me.LowAlarm2)
        Me.AlarmGrpBx2.Controls.Add(Me.LowAlarmLabel2)
        Me.AlarmGrpBx2.Controls.Add(Me.ResetAlarm2)
        Me.AlarmGrpBx2.Controls.Add(Me.HighAlarmLabel2)
        Me.AlarmGrpBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx2.Location = New System.Drawing.Point(303, 13)
        Me.AlarmGrpBx2.Name = "AlarmGrpBx2"
        Me.AlarmGrpBx2.Size = New System.Drawing.Size(268, 280)
        Me.AlarmGrpBx2.TabIndex = 227
        Me.AlarmGrpBx2.TabStop = False
        Me.AlarmGrpBx2.Text = "Alarm 2"
        '
        'AlarmGrpBx1
        '
        Me.AlarmGrpBx1.Controls.Add(Me.HighAlarm1)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmLabel1)
        Me.AlarmGrpBx1.Controls.Add(Me.LowAlarm1)
        Me.AlarmGrpBx1.Controls.Add(Me.AlarmStatus1)
        Me.AlarmGrpBx1.Controls.Add(Me.LowAlarmLabel1)
        Me.AlarmGrpBx1.Controls.Add(Me.HighAlarmLabel1)
        Me.AlarmGrpBx1.Controls.Add(Me.ResetAlarm1)
        Me.AlarmGrpBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx1.Location = New System.Drawing.Point(9, 12)
        Me.AlarmGrpBx1.Name = "AlarmGrpBx1"
        Me.AlarmGrpBx1.Size = New System.Drawing.Size(268, 280)
        Me.AlarmGrpBx1.TabIndex = 228
        Me.AlarmGrpBx1.TabStop = False
        Me.AlarmGrpBx1.Text = "Alarm 1"
        '
        'AlarmGrpBx4
        '
        Me.AlarmGrpBx4.Controls.Add(Me.HighAlarm4)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmLabel4)
        Me.AlarmGrpBx4.Controls.Add(Me.LowAlarmLabel4)
        Me.AlarmGrpBx4.Controls.Add(Me.AlarmStatus4)
        Me.AlarmGrpBx4.Controls.Add(Me.ResetAlarm4)
        Me.AlarmGrpBx4.Controls.Add(Me.LowAlarm4)
        Me.AlarmGrpBx4.Controls.Add(Me.HighAlarmLabel4)
        Me.AlarmGrpBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx4.Location = New System.Drawing.Point(303, 310)
        Me.AlarmGrpBx4.Name = "AlarmGrpBx4"
        Me.AlarmGrpBx4.Size = New System.Drawing.Size(268, 280)
        Me.AlarmGrpBx4.TabIndex = 229
        Me.AlarmGrpBx4.TabStop = False
        Me.AlarmGrpBx4.Text = "Alarm 4"
        '
        'AlarmGrpBx3
        '
        Me.AlarmGrpBx3.Controls.Add(Me.HighAlarm3)
        Me.AlarmGrpBx3.Controls.Add(Me.LowAlarmLabel3)
        Me.AlarmGrpBx3.Controls.Add(Me.LowAlarm3)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmLabel3)
        Me.AlarmGrpBx3.Controls.Add(Me.HighAlarmLabel3)
        Me.AlarmGrpBx3.Controls.Add(Me.ResetAlarm3)
        Me.AlarmGrpBx3.Controls.Add(Me.AlarmStatus3)
        Me.AlarmGrpBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmGrpBx3.Location = New System.Drawing.Point(9, 310)
        Me.AlarmGrpBx3.Name = "AlarmGrpBx3"
        Me.AlarmGrpBx3.Size = New System.Drawing.Size(268, 280)
        Me.AlarmGrpBx3.TabIndex = 230
        Me.AlarmGrpBx3.TabStop = False
        Me.AlarmGrpBx3.Text = "Alarm 3"
        '
        'Alarm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(596, 696)
        Me.ControlBox = False
        Me.Controls.Add(Me.AlarmGrpBx3)
        Me.Controls.Add(Me.AlarmGrpBx4)
        Me.Controls.Add(Me.AlarmGrpBx1)
        Me.Controls.Add(Me.AlarmGrpBx2)
        Me.Controls.Add(Me.ReturnBtn)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Alarm1"
        Me.Text = "Alarms"
        Me.AlarmGrpBx2.ResumeLayout(False)
        Me.AlarmGrpBx2.PerformLayout()
        Me.AlarmGrpBx1.ResumeLayout(False)
        Me.AlarmGrpBx1.PerformLayout()
        Me.AlarmGrpBx4.ResumeLayout(False)
        Me.AlarmGrpBx4.PerformLayout()
        Me.AlarmGrpBx3.ResumeLayout(False)
        Me.AlarmGrpBx3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ReturnBtn As Button
    Friend WithEvents AlarmLabel1 As Label
    Friend WithEvents AlarmLabel4 As Label
    Friend WithEvents AlarmLabel3 As Label
    Friend WithEvents AlarmLabel2 As Label
    Friend WithEvents AlarmStatus1 As Label
    Friend WithEvents AlarmStatus2 As Label
    Friend WithEvents HighAlarmLabel1 As Label
    Friend WithEvents LowAlarmLabel1 As Label
    Friend WithEvents HighAlarmLabel2 As Label
    Friend WithEvents LowAlarmLabel2 As Label
    Friend WithEvents HighAlarmLabel3 As Label
    Friend WithEvents LowAlarmLabel3 As Label
    Friend WithEvents LowAlarmLabel4 As Label
    Friend WithEvents HighAlarmLabel4 As Label
    Friend WithEvents AlarmStatus3 As Label
    Friend WithEvents AlarmStatus4 As Label
    Friend WithEvents LowAlarm1 As Button
    Friend WithEvents LowAlarm2 As Button
    Friend WithEvents LowAlarm3 As Button
    Friend WithEvents LowAlarm4 As Button
    Friend WithEvents HighAlarm1 As Button
    Friend WithEvents HighAlarm2 As Button
    Friend WithEvents HighAlarm3 As Button
    Friend WithEvents HighAlarm4 As Button
    Friend WithEvents ResetAlarm1 As Button
    Friend WithEvents ResetAlarm2 As Button
    Friend WithEvents ResetAlarm3 As Button
    Friend WithEvents ResetAlarm4 As Button
    Friend WithEvents AlarmGrpBx2 As GroupBox
    Friend WithEvents AlarmGrpBx1 As GroupBox
    Friend WithEvents AlarmGrpBx4 As GroupBox
    Friend WithEvents AlarmGrpBx3 As GroupBox
End Class
