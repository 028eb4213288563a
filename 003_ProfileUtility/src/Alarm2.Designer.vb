<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Alarm2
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Alarm2))
        Me.ResetAlarm5 = New System.Windows.Forms.Button()
        Me.HighAlarm5 = New System.Windows.Forms.Button()
        Me.LowAlarm5 = New System.Windows.Forms.Button()
        Me.AlarmStatus5 = New System.Windows.Forms.Label()
        Me.AlarmLbl5 = New System.Windows.Forms.Label()
        Me.ResetAlarm6 = New System.Windows.Forms.Button()
        Me.HighAlarm6 = New System.Windows.Forms.Button()
        Me.LowAlarm6 = New System.Windows.Forms.Button()
        Me.AlarmStatus6 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel6 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel6 = New System.Windows.Forms.Label()
        Me.AlarmLabel6 = New System.Windows.Forms.Label()
        Me.ResetAlarm7 = New System.Windows.Forms.Button()
        Me.HighAlarm7 = New System.Windows.Forms.Button()
        Me.LowAlarm7 = New System.Windows.Forms.Button()
        Me.AlarmStatus7 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel7 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel7 = New System.Windows.Forms.Label()
        Me.AlarmLabel7 = New System.Windows.Forms.Label()
        Me.ResetAlarm8 = New System.Windows.Forms.Button()
        Me.HighAlarm8 = New System.Windows.Forms.Button()
        Me.LowAlarm8 = New System.Windows.Forms.Button()
        Me.AlarmStatus8 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel8 = New System.Windows.Forms.Label()
        Me.LowAlarmLabel8 = New System.Windows.Forms.Label()
        Me.AlarmLabel8 = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.LowAlarmLabel5 = New System.Windows.Forms.Label()
        Me.HighAlarmLabel5 = New System.Windows.Forms.Label()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ResetAlarm5
        '
        Me.ResetAlarm5.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm5.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm5.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm5.Name = "ResetAlarm5"
        Me.ResetAlarm5.Size = New System.Drawing.Size(122, 63)
        Me.ResetAlarm5.TabIndex = 222
        Me.ResetAlarm5.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 5"
        Me.ResetAlarm5.UseVisualStyleBackColor = True
        '
        'HighAlarm5
        '
        Me.HighAlarm5.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm5.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.HighAlarm5.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm5.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm5.Name = "HighAlarm5"
        Me.HighAlarm5.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm5.TabIndex = 221
        Me.HighAlarm5.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm5.UseVisualStyleBackColor = True
        '
        'LowAlarm5
        '
        Me.LowAlarm5.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm5.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm5.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm5.Name = "LowAlarm5"
        Me.LowAlarm5.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm5.TabIndex = 220
        Me.LowAlarm5.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm5.UseVisualStyleBackColor = True
        '
        'AlarmStatus5
        '
        Me.AlarmStatus5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus5.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus5.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus5.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus5.Name = "AlarmStatus5"
        Me.AlarmStatus5.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus5.TabIndex = 219
        Me.AlarmStatus5.Text = "Alarm Status"
        Me.AlarmStatus5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AlarmLbl5
        '
        Me.AlarmLbl5.AutoSize = True
        Me.AlarmLbl5.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLbl5.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLbl5.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLbl5.Name = "AlarmLbl5"
        Me.AlarmLbl5.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLbl5.TabIndex = 167
        Me.AlarmLbl5.Text = "Alarm 5 Status"
        Me.AlarmLbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm6
        '
        Me.ResetAlarm6.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm6.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm6.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm6.Name = "ResetAlarm6"
        Me.ResetAlarm6.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm6.TabIndex = 223
        Me.ResetAlarm6.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 6"
        Me.ResetAlarm6.UseVisualStyleBackColor = True
        '
        'HighAlarm6
        '
        Me.HighAlarm6.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm6.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm6.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm6.Name = "HighAlarm6"
        Me.HighAlarm6.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm6.TabIndex = 222
        Me.HighAlarm6.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm6.UseVisualStyleBackColor = True
        '
        'LowAlarm6
        '
        Me.LowAlarm6.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm6.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm6.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm6.Name = "LowAlarm6"
        Me.LowAlarm6.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm6.TabIndex = 221
        Me.LowAlarm6.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm6.UseVisualStyleBackColor = True
        '
        'AlarmStatus6
        '
        Me.AlarmStatus6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus6.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus6.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus6.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus6.Name = "AlarmStatus6"
        Me.AlarmStatus6.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus6.TabIndex = 220
        Me.AlarmStatus6.Text = "Alarm Status"
        Me.AlarmStatus6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HighAlarmLabel6
        '
        Me.HighAlarmLabel6.AutoSize = True
        Me.HighAlarmLabel6.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel6.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel6.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel6.Name = "HighAlarmLabel6"
        Me.HighAlarmLabel6.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel6.TabIndex = 219
        Me.HighAlarmLabel6.Text = "XXXXXX"
        Me.HighAlarmLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel6
        '
        Me.LowAlarmLabel6.AutoSize = True
        Me.LowAlarmLabel6.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel6.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel6.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel6.Name = "LowAlarmLabel6"
        Me.LowAlarmLabel6.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel6.TabIndex = 218
        Me.LowAlarmLabel6.Text = "XXXXXX"
        Me.LowAlarmLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmLabel6
        '
        Me.AlarmLabel6.AutoSize = True
        Me.AlarmLabel6.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel6.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel6.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel6.Name = "AlarmLabel6"
        Me.AlarmLabel6.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel6.TabIndex = 167
        Me.AlarmLabel6.Text = "Alarm 6 Status"
        Me.AlarmLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm7
        '
        Me.ResetAlarm7.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm7.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm7.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm7.Name = "ResetAlarm7"
        Me.ResetAlarm7.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm7.TabIndex = 223
        Me.ResetAlarm7.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 7"
        Me.ResetAlarm7.UseVisualStyleBackColor = True
        '
        'HighAlarm7
        '
        Me.HighAlarm7.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm7.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm7.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm7.Name = "HighAlarm7"
        Me.HighAlarm7.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm7.TabIndex = 222
        Me.HighAlarm7.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm7.UseVisualStyleBackColor = True
        '
        'LowAlarm7
        '
        Me.LowAlarm7.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm7.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm7.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm7.Name = "LowAlarm7"
        Me.LowAlarm7.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm7.TabIndex = 221
        Me.LowAlarm7.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm7.UseVisualStyleBackColor = True
        '
        'AlarmStatus7
        '
        Me.AlarmStatus7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus7.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus7.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus7.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus7.Name = "AlarmStatus7"
        Me.AlarmStatus7.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus7.TabIndex = 220
        Me.AlarmStatus7.Text = "Alarm Status"
        Me.AlarmStatus7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HighAlarmLabel7
        '
        Me.HighAlarmLabel7.AutoSize = True
        Me.HighAlarmLabel7.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel7.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel7.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel7.Name = "HighAlarmLabel7"
        Me.HighAlarmLabel7.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel7.TabIndex = 219
        Me.HighAlarmLabel7.Text = "XXXXXX"
        Me.HighAlarmLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel7
        '
        Me.LowAlarmLabel7.AutoSize = True
        Me.LowAlarmLabel7.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel7.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel7.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel7.Name = "LowAlarmLabel7"
        Me.LowAlarmLabel7.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel7.TabIndex = 218
        Me.LowAlarmLabel7.Text = "XXXXXX"
        Me.LowAlarmLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmLabel7
        '
        Me.AlarmLabel7.AutoSize = True
        Me.AlarmLabel7.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel7.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel7.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel7.Name = "AlarmLabel7"
        Me.AlarmLabel7.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel7.TabIndex = 168
        Me.AlarmLabel7.Text = "Alarm 7 Status"
        Me.AlarmLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResetAlarm8
        '
        Me.ResetAlarm8.BackColor = System.Drawing.Color.Gainsboro
        Me.ResetAlarm8.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetAlarm8.Location = New System.Drawing.Point(67, 184)
        Me.ResetAlarm8.Name = "ResetAlarm8"
        Me.ResetAlarm8.Size = New System.Drawing.Size(122, 67)
        Me.ResetAlarm8.TabIndex = 224
        Me.ResetAlarm8.Text = "Reset" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Alarm 8"
        Me.ResetAlarm8.UseVisualStyleBackColor = True
        '
        'HighAlarm8
        '
        Me.HighAlarm8.BackColor = System.Drawing.Color.Gainsboro
        Me.HighAlarm8.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarm8.Location = New System.Drawing.Point(12, 54)
        Me.HighAlarm8.Name = "HighAlarm8"
        Me.HighAlarm8.Size = New System.Drawing.Size(122, 62)
        Me.HighAlarm8.TabIndex = 223
        Me.HighAlarm8.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High"
        Me.HighAlarm8.UseVisualStyleBackColor = True
        '
        'LowAlarm8
        '
        Me.LowAlarm8.BackColor = System.Drawing.Color.Gainsboro
        Me.LowAlarm8.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarm8.Location = New System.Drawing.Point(12, 121)
        Me.LowAlarm8.Name = "LowAlarm8"
        Me.LowAlarm8.Size = New System.Drawing.Size(122, 62)
        Me.LowAlarm8.TabIndex = 222
        Me.LowAlarm8.Text = "Alarm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low"
        Me.LowAlarm8.UseVisualStyleBackColor = True
        '
        'AlarmStatus8
        '
        Me.AlarmStatus8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlarmStatus8.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmStatus8.ForeColor = System.Drawing.Color.Black
        Me.AlarmStatus8.Location = New System.Drawing.Point(67, 12)
        Me.AlarmStatus8.Name = "AlarmStatus8"
        Me.AlarmStatus8.Size = New System.Drawing.Size(163, 30)
        Me.AlarmStatus8.TabIndex = 221
        Me.AlarmStatus8.Text = "Alarm Status"
        Me.AlarmStatus8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HighAlarmLabel8
        '
        Me.HighAlarmLabel8.AutoSize = True
        Me.HighAlarmLabel8.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel8.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel8.Location = New System.Drawing.Point(142, 70)
        Me.HighAlarmLabel8.Name = "HighAlarmLabel8"
        Me.HighAlarmLabel8.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel8.TabIndex = 220
        Me.HighAlarmLabel8.Text = "XXXXXX"
        Me.HighAlarmLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LowAlarmLabel8
        '
        Me.LowAlarmLabel8.AutoSize = True
        Me.LowAlarmLabel8.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel8.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel8.Location = New System.Drawing.Point(142, 137)
        Me.LowAlarmLabel8.Name = "LowAlarmLabel8"
        Me.LowAlarmLabel8.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel8.TabIndex = 219
        Me.LowAlarmLabel8.Text = "XXXXXX"
        Me.LowAlarmLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AlarmLabel8
        '
        Me.AlarmLabel8.AutoSize = True
        Me.AlarmLabel8.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmLabel8.ForeColor = System.Drawing.Color.Navy
        Me.AlarmLabel8.Location = New System.Drawing.Point(70, 254)
        Me.AlarmLabel8.Name = "AlarmLabel8"
        Me.AlarmLabel8.Size = New System.Drawing.Size(120, 21)
        Me.AlarmLabel8.TabIndex = 167
        Me.AlarmLabel8.Text = "Alarm 8 Status"
        Me.AlarmLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(230, 622)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 57)
        Me.ReturnBtn.TabIndex = 170
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.HighAlarm6)
        Me.GroupBox6.Controls.Add(Me.LowAlarmLabel6)
        Me.GroupBox6.Controls.Add(Me.AlarmLabel6)
        Me.GroupBox6.Controls.Add(Me.HighAlarmLabel6)
        Me.GroupBox6.Controls.Add(Me.ResetAlarm6)
        Me.GroupBox6.Controls.Add(Me.LowAlarm6)
        Me.GroupBox6.Controls.Add(Me.AlarmStatus6)
        Me.GroupBox6.Location = New System.Drawing.Point(303, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(268, 280)
        Me.GroupBox6.TabIndex = 231
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Alarm 6"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.HighAlarm8)
        Me.GroupBox8.Controls.Add(Me.LowAlarmLabel8)
        Me.GroupBox8.Controls.Add(Me.AlarmLabel8)
        Me.GroupBox8.Controls.Add(Me.HighAlarmLabel8)
        Me.GroupBox8.Controls.Add(Me.ResetAlarm8)
        Me.GroupBox8.Controls.Add(Me.LowAlarm8)
        Me.GroupBox8.Controls.Add(Me.AlarmStatus8)
        Me.GroupBox8.Location = New System.Drawing.Point(303, 310)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(268, 280)
        Me.GroupBox8.TabIndex = 232
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Alarm 8"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.HighAlarm7)
        Me.GroupBox7.Controls.Add(Me.AlarmLabel7)
        Me.GroupBox7.Controls.Add(Me.LowAlarmLabel7)
        Me.GroupBox7.Controls.Add(Me.LowAlarm7)
        Me.GroupBox7.Controls.Add(Me.HighAlarmLabel7)
        Me.GroupBox7.Controls.Add(Me.ResetAlarm7)
        Me.GroupBox7.Controls.Add(Me.AlarmStatus7)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 310)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(268, 280)
        Me.GroupBox7.TabIndex = 233
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Alarm 7"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.LowAlarmLabel5)
        Me.GroupBox5.Controls.Add(Me.HighAlarmLabel5)
        Me.GroupBox5.Controls.Add(Me.HighAlarm5)
        Me.GroupBox5.Controls.Add(Me.AlarmLbl5)
        Me.GroupBox5.Controls.Add(Me.LowAlarm5)
        Me.GroupBox5.Controls.Add(Me.AlarmStatus5)
        Me.GroupBox5.Controls.Add(Me.ResetAlarm5)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 17)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(268, 280)
        Me.GroupBox5.TabIndex = 234
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Alarm 5"
        '
        'LowAlarmLabel5
        '
        Me.LowAlarmLabel5.AutoSize = True
        Me.LowAlarmLabel5.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LowAlarmLabel5.ForeColor = System.Drawing.Color.Black
        Me.LowAlarmLabel5.Location = New System.Drawing.Point(143, 133)
        Me.LowAlarmLabel5.Name = "LowAlarmLabel5"
        Me.LowAlarmLabel5.Size = New System.Drawing.Size(96, 28)
        Me.LowAlarmLabel5.TabIndex = 223
        Me.LowAlarmLabel5.Text = "XXXXXX"
        Me.LowAlarmLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'HighAlarmLabel5
        '
        Me.HighAlarmLabel5.AutoSize = True
        Me.HighAlarmLabel5.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HighAlarmLabel5.ForeColor = System.Drawing.Color.Black
        Me.HighAlarmLabel5.Location = New System.Drawing.Point(143, 66)
        Me.HighAlarmLabel5.Name = "HighAlarmLabel5"
        Me.HighAlarmLabel5.Size = New System.Drawing.Size(96, 28)
        Me.HighAlarmLabel5.TabIndex = 224
        Me.HighAlarmLabel5.Text = "XXXXXX"
        Me.HighAlarmLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Alarm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(597, 698)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.ReturnBtn)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Alarm2"
        Me.Text = "Alarms 5-8"
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents AlarmLbl5 As Label
    Friend WithEvents AlarmLabel8 As Label
    Friend WithEvents AlarmLabel7 As Label
    Friend WithEvents AlarmLabel6 As Label
    Friend WithEvents LowAlarmLabel6 As Label
    Friend WithEvents LowAlarmLabel7 As Label
    Friend WithEvents LowAlarmLabel8 As Label
    Friend WithEvents HighAlarmLabel6 As Label
    Friend WithEvents HighAlarmLabel7 As Label
    Friend WithEvents HighAlarmLabel8 As Label
    Friend WithEvents AlarmStatus5 As Label
    Friend WithEvents AlarmStatus6 As Label
    Friend WithEvents AlarmStatus7 As Label
    Friend WithEvents AlarmStatus8 As Label
    Friend WithEvents ResetAlarm5 As Button
    Friend WithEvents HighAlarm5 As Button
    Friend WithEvents LowAlarm5 As Button
    Friend WithEvents ResetAlarm6 As Button
    Friend WithEvents HighAlarm6 As Button
    Friend WithEvents LowAlarm6 As Button
    Friend WithEvents ResetAlarm7 As Button
    Friend WithEvents HighAlarm7 As Button
    Friend WithEvents LowAlarm7 As Button
    Friend WithEvents ResetAlarm8 As Button
    Friend WithEvents HighAlarm8 As Button
    Friend WithEvents LowAlarm8 As Button
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents GroupBox8 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents LowAlarmLabel5 As Label
    Friend WithEvents HighAlarmLabel5 As Label
End Class
