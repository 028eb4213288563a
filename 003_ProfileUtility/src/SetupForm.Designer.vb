<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupForm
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblSetpointTitle = New System.Windows.Forms.Label()
        Me.lblSetpoint = New System.Windows.Forms.Label()
        Me.txtSetpoint = New System.Windows.Forms.TextBox()
        Me.lblSetpointInfo = New System.Windows.Forms.Label()
        Me.lblDeviationTitle = New System.Windows.Forms.Label()
        Me.lblDeviation = New System.Windows.Forms.Label()
        Me.txtDeviation = New System.Windows.Forms.TextBox()
        Me.lblDeviationInfo = New System.Windows.Forms.Label()
        Me.chkAlarmEnabled = New System.Windows.Forms.CheckBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MonitorLbl = New System.Windows.Forms.Label()
        Me.PVLstBx = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.OpLbl = New System.Windows.Forms.TextBox()
        Me.JobLbl = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PartLbl = New System.Windows.Forms.TextBox()
        Me.SerialLbl = New System.Windows.Forms.TextBox()
        Me.FileLocationBtn = New System.Windows.Forms.Button()
        Me.PDFLbl = New System.Windows.Forms.Label()
        Me.PDFFolderPathLbl = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(20, 20)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(360, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Temperature and Timer Configuration"
        '
        'lblSetpointTitle
        '
        Me.lblSetpointTitle.AutoSize = True
        Me.lblSetpointTitle.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpointTitle.Location = New System.Drawing.Point(14, 268)
        Me.lblSetpointTitle.Name = "lblSetpointTitle"
        Me.lblSetpointTitle.Size = New System.Drawing.Size(163, 18)
        Me.lblSetpointTitle.TabIndex = 1
        Me.lblSetpointTitle.Text = "Temperature Setpoint"
        '
        'lblSetpoint
        '
        Me.lblSetpoint.AutoSize = True
        Me.lblSetpoint.Location = New System.Drawing.Point(34, 303)
        Me.lblSetpoint.Name = "lblSetpoint"
        Me.lblSetpoint.Size = New System.Drawing.Size(131, 13)
        Me.lblSetpoint.TabIndex = 2
        Me.lblSetpoint.Text = "Setpoint Temperature (°F):"
        '
        'txtSetpoint
        '
        Me.txtSetpoint.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSetpoint.Location = New System.Drawing.Point(214, 300)
        Me.txtSetpoint.Name = "txtSetpoint"
        Me.txtSetpoint.Size = New System.Drawing.Size(150, 23)
        Me.txtSetpoint.TabIndex = 3
        '
        'lblSetpointInfo
        '
        Me.lblSetpointInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetpointInfo.ForeColor = System.Drawing.Color.Black
        Me.lblSetpointInfo.Location = New System.Drawing.Point(34, 328)
        Me.lblSetpointInfo.Name = "lblSetpointInfo"
        Me.lblSetpointInfo.Size = New System.Drawing.Size(370, 20)
        Me.lblSetpointInfo.TabIndex = 4
        Me.lblSetpointInfo.Text = "This is the target temperature for the oven."
        '
        'lblDeviationTitle
        '
        Me.lblDeviationTitle.AutoSize = True
        Me.lblDeviationTitle.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeviationTitle.Location = New System.Drawing.Point(14, 363)
        Me.lblDeviationTitle.Name = "lblDeviationTitle"
        Me.lblDeviationTitle.Size = New System.Drawing.Size(212, 18)
        Me.lblDeviationTitle.TabIndex = 5
        Me.lblDeviationTitle.Text = "Temperature Deviation Band"
        '
        'lblDeviation
        '
        Me.lblDeviation.AutoSize = True
        Me.lblDeviation.Location = New System.Drawing.Point(34, 393)
        Me.lblDeviation.Name = "lblDeviation"
        Me.lblDeviation.Size = New System.Drawing.Size(120, 13)
        Me.lblDeviation.TabIndex = 6
        Me.lblDeviation.Text = "Allowed Deviation (±°F):"
        '
        'txtDeviation
        '
        Me.txtDeviation.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDeviation.Location = New System.Drawing.Point(214, 390)
        Me.txtDeviation.Name = "txtDeviation"
        Me.txtDeviation.Size = New System.Drawing.Size(150, 23)
        Me.txtDeviation.TabIndex = 7
        '
        'lblDeviationInfo
        '
        Me.lblDeviationInfo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDeviationInfo.ForeColor = System.Drawing.Color.Black
        Me.lblDeviationInfo.Location = New System.Drawing.Point(34, 418)
        Me.lblDeviationInfo.Name = "lblDeviationInfo"
        Me.lblDeviationInfo.Size = New System.Drawing.Size(370, 50)
        Me.lblDeviationInfo.TabIndex = 8
        Me.lblDeviationInfo.Text = "Timers will only run when temperature is within this range of the setpoint. Examp" & _
    "le: Setpoint 350°F, Deviation 5°F means timers run between 345°F and 355°F."
        '
        'chkAlarmEnabled
        '
        Me.chkAlarmEnabled.AutoSize = True
        Me.chkAlarmEnabled.Checked = True
        Me.chkAlarmEnabled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAlarmEnabled.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAlarmEnabled.Location = New System.Drawing.Point(34, 470)
        Me.chkAlarmEnabled.Name = "chkAlarmEnabled"
        Me.chkAlarmEnabled.Size = New System.Drawing.Size(339, 20)
        Me.chkAlarmEnabled.TabIndex = 9
        Me.chkAlarmEnabled.Text = "Enable Audible Alarm When Timer Completes"
        Me.chkAlarmEnabled.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(158, 551)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 74)
        Me.ExitButton.TabIndex = 236
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 18)
        Me.Label1.TabIndex = 237
        Me.Label1.Text = "Monitor Temperature"
        '
        'MonitorLbl
        '
        Me.MonitorLbl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonitorLbl.ForeColor = System.Drawing.Color.Black
        Me.MonitorLbl.Location = New System.Drawing.Point(34, 99)
        Me.MonitorLbl.Name = "MonitorLbl"
        Me.MonitorLbl.Size = New System.Drawing.Size(253, 20)
        Me.MonitorLbl.TabIndex = 238
        Me.MonitorLbl.Text = "Select which Process Value to monitor in the oven:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'PVLstBx
        '
        Me.PVLstBx.FormattingEnabled = True
        Me.PVLstBx.Location = New System.Drawing.Point(293, 69)
        Me.PVLstBx.Name = "PVLstBx"
        Me.PVLstBx.Size = New System.Drawing.Size(120, 95)
        Me.PVLstBx.TabIndex = 239
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(21, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 18)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "Timer Parameters"
        '
        'OpLbl
        '
        Me.OpLbl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OpLbl.Location = New System.Drawing.Point(34, 186)
        Me.OpLbl.MaxLength = 15
        Me.OpLbl.Name = "OpLbl"
        Me.OpLbl.Size = New System.Drawing.Size(103, 23)
        Me.OpLbl.TabIndex = 241
        Me.OpLbl.Text = "Operator ID"
        '
        'JobLbl
        '
        Me.JobLbl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JobLbl.Location = New System.Drawing.Point(34, 215)
        Me.JobLbl.MaxLength = 15
        Me.JobLbl.Name = "JobLbl"
        Me.JobLbl.Size = New System.Drawing.Size(103, 23)
        Me.JobLbl.TabIndex = 242
        Me.JobLbl.Text = "Job Number"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(34, 144)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(253, 30)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "Modify the labels associated with a Soak Timer " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "that can be entered before star" & _
    "ting a timer."
        '
        'PartLbl
        '
        Me.PartLbl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PartLbl.Location = New System.Drawing.Point(158, 186)
        Me.PartLbl.MaxLength = 15
        Me.PartLbl.Name = "PartLbl"
        Me.PartLbl.Size = New System.Drawing.Size(103, 23)
        Me.PartLbl.TabIndex = 243
        Me.PartLbl.Text = "Part Number"
        '
        'SerialLbl
        '
        Me.SerialLbl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialLbl.Location = New System.Drawing.Point(158, 215)
        Me.SerialLbl.MaxLength = 15
        Me.SerialLbl.Name = "SerialLbl"
        Me.SerialLbl.Size = New System.Drawing.Size(103, 23)
        Me.SerialLbl.TabIndex = 245
        Me.SerialLbl.Text = "Serial Number"
        '
        'FileLocationBtn
        '
        Me.FileLocationBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLocationBtn.Location = New System.Drawing.Point(34, 551)
        Me.FileLocationBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.FileLocationBtn.Name = "FileLocationBtn"
        Me.FileLocationBtn.Size = New System.Drawing.Size(122, 74)
        Me.FileLocationBtn.TabIndex = 478
        Me.FileLocationBtn.Text = "Change PDF" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File Location"
        Me.FileLocationBtn.UseVisualStyleBackColor = True
        '
        'PDFLbl
        '
        Me.PDFLbl.AutoSize = True
        Me.PDFLbl.Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFLbl.Location = New System.Drawing.Point(34, 501)
        Me.PDFLbl.Name = "PDFLbl"
        Me.PDFLbl.Size = New System.Drawing.Size(137, 18)
        Me.PDFLbl.TabIndex = 479
        Me.PDFLbl.Text = "PDF File Location:"
        '
        'PDFFolderPathLbl
        '
        Me.PDFFolderPathLbl.AutoSize = True
        Me.PDFFolderPathLbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDFFolderPathLbl.Location = New System.Drawing.Point(34, 523)
        Me.PDFFolderPathLbl.Name = "PDFFolderPathLbl"
        Me.PDFFolderPathLbl.Size = New System.Drawing.Size(216, 14)
        Me.PDFFolderPathLbl.TabIndex = 480
        Me.PDFFolderPathLbl.Text = "C:\ProgramData\ProcessView\Reports"
        '
        'SetupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(450, 636)
        Me.Controls.Add(Me.PDFFolderPathLbl)
        Me.Controls.Add(Me.PDFLbl)
        Me.Controls.Add(Me.FileLocationBtn)
        Me.Controls.Add(Me.SerialLbl)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PartLbl)
        Me.Controls.Add(Me.JobLbl)
        Me.Controls.Add(Me.OpLbl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PVLstBx)
        Me.Controls.Add(Me.MonitorLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.chkAlarmEnabled)
        Me.Controls.Add(Me.lblDeviationInfo)
        Me.Controls.Add(Me.txtDeviation)
        Me.Controls.Add(Me.lblDeviation)
        Me.Controls.Add(Me.lblDeviationTitle)
        Me.Controls.Add(Me.lblSetpointInfo)
        Me.Controls.Add(Me.txtSetpoint)
        Me.Controls.Add(Me.lblSetpoint)
        Me.Controls.Add(Me.lblSetpointTitle)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Soak Timer Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents lblSetpointTitle As Label
    Friend WithEvents lblSetpoint As Label
    Friend WithEvents txtSetpoint As TextBox
    Friend WithEvents lblSetpointInfo As Label
    Friend WithEvents lblDeviationTitle As Label
    Friend WithEvents lblDeviation As Label
    Friend WithEvents txtDeviation As TextBox
    Friend WithEvents lblDeviationInfo As Label
    Friend WithEvents chkAlarmEnabled As CheckBox
    Friend WithEvents ExitButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents MonitorLbl As Label
    Friend WithEvents PVLstBx As ListBox
    Friend WithEvents Label2 As Label
    Friend WithEvents OpLbl As TextBox
    Friend WithEvents JobLbl As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents PartLbl As TextBox
    Friend WithEvents SerialLbl As TextBox
    Friend WithEvents FileLocationBtn As Button
    Friend WithEvents PDFLbl As Label
    Friend WithEvents PDFFolderPathLbl As Label
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
End Class
