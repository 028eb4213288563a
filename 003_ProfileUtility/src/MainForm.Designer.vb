<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.MonitorStatusLbl = New System.Windows.Forms.Label()
        Me.OpLbl = New System.Windows.Forms.Label()
        Me.OpTxBx = New System.Windows.Forms.TextBox()
        Me.JobLbl = New System.Windows.Forms.Label()
        Me.JobTxBx = New System.Windows.Forms.TextBox()
        Me.PartLbl = New System.Windows.Forms.Label()
        Me.PartTxBx = New System.Windows.Forms.TextBox()
        Me.SerialLbl = New System.Windows.Forms.Label()
        Me.SerialTxBx = New System.Windows.Forms.TextBox()
        Me.SoakLbl = New System.Windows.Forms.Label()
        Me.SoakTxBx = New System.Windows.Forms.TextBox()
        Me.AddPartBtn = New System.Windows.Forms.Button()
        Me.TimerLstVw = New System.Windows.Forms.ListView()
        Me.PartCol = New System.Windows.Forms.ColumnHeader()
        Me.OpCol = New System.Windows.Forms.ColumnHeader()
        Me.JobCol = New System.Windows.Forms.ColumnHeader()
        Me.SerialCol = New System.Windows.Forms.ColumnHeader()
        Me.RemainingCol = New System.Windows.Forms.ColumnHeader()
        Me.StatusCol = New System.Windows.Forms.ColumnHeader()
        Me.CountTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(12, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(120, 22)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Soak Timers"
        '
        'MonitorStatusLbl
        '
        Me.MonitorStatusLbl.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonitorStatusLbl.Location = New System.Drawing.Point(12, 40)
        Me.MonitorStatusLbl.Name = "MonitorStatusLbl"
        Me.MonitorStatusLbl.Size = New System.Drawing.Size(616, 20)
        Me.MonitorStatusLbl.TabIndex = 1
        '
        'OpLbl
        '
        Me.OpLbl.Location = New System.Drawing.Point(12, 75)
        Me.OpLbl.Name = "OpLbl"
        Me.OpLbl.Size = New System.Drawing.Size(110, 20)
        Me.OpLbl.TabIndex = 2
        Me.OpLbl.Text = "Operator ID"
        '
        'OpTxBx
        '
        Me.OpTxBx.Location = New System.Drawing.Point(130, 72)
        Me.OpTxBx.Name = "OpTxBx"
        Me.OpTxBx.Size = New System.Drawing.Size(150, 20)
        Me.OpTxBx.TabIndex = 3
        '
        'JobLbl
        '
        Me.JobLbl.Location = New System.Drawing.Point(12, 104)
        Me.JobLbl.Name = "JobLbl"
        Me.JobLbl.Size = New System.Drawing.Size(110, 20)
        Me.JobLbl.TabIndex = 4
        Me.JobLbl.Text = "Job Number"
        '
        'JobTxBx
        '
        Me.JobTxBx.Location = New System.Drawing.Point(130, 101)
        Me.JobTxBx.Name = "JobTxBx"
        Me.JobTxBx.Size = New System.Drawing.Size(150, 20)
        Me.JobTxBx.TabIndex = 5
        '
        'PartLbl
        '
        Me.PartLbl.Location = New System.Drawing.Point(300, 75)
        Me.PartLbl.Name = "PartLbl"
        Me.PartLbl.Size = New System.Drawing.Size(110, 20)
        Me.PartLbl.TabIndex = 6
        Me.PartLbl.Text = "Part Number"
        '
        'PartTxBx
        '
        Me.PartTxBx.Location = New System.Drawing.Point(418, 72)
        Me.PartTxBx.Name = "PartTxBx"
        Me.PartTxBx.Size = New System.Drawing.Size(150, 20)
        Me.PartTxBx.TabIndex = 7
        '
        'SerialLbl
        '
        Me.SerialLbl.Location = New System.Drawing.Point(300, 104)
        Me.SerialLbl.Name = "SerialLbl"
        Me.SerialLbl.Size = New System.Drawing.Size(110, 20)
        Me.SerialLbl.TabIndex = 8
        Me.SerialLbl.Text = "Serial Number"
        '
        'SerialTxBx
        '
        Me.SerialTxBx.Location = New System.Drawing.Point(418, 101)
        Me.SerialTxBx.Name = "SerialTxBx"
        Me.SerialTxBx.Size = New System.Drawing.Size(150, 20)
        Me.SerialTxBx.TabIndex = 9
        '
        'SoakLbl
        '
        Me.SoakLbl.Location = New System.Drawing.Point(12, 133)
        Me.SoakLbl.Name = "SoakLbl"
        Me.SoakLbl.Size = New System.Drawing.Size(110, 20)
        Me.SoakLbl.TabIndex = 10
        Me.SoakLbl.Text = "Soak Time (min)"
        '
        'SoakTxBx
        '
        Me.SoakTxBx.Location = New System.Drawing.Point(130, 130)
        Me.SoakTxBx.Name = "SoakTxBx"
        Me.SoakTxBx.Size = New System.Drawing.Size(150, 20)
        Me.SoakTxBx.TabIndex = 11
        '
        'AddPartBtn
        '
        Me.AddPartBtn.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddPartBtn.Location = New System.Drawing.Point(418, 126)
        Me.AddPartBtn.Name = "AddPartBtn"
        Me.AddPartBtn.Size = New System.Drawing.Size(150, 30)
        Me.AddPartBtn.TabIndex = 12
        Me.AddPartBtn.Text = "Add Part"
        Me.AddPartBtn.UseVisualStyleBackColor = True
        '
        'TimerLstVw
        '
        Me.TimerLstVw.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.PartCol, Me.OpCol, Me.JobCol, Me.SerialCol, Me.RemainingCol, Me.StatusCol})
        Me.TimerLstVw.FullRowSelect = True
        Me.TimerLstVw.HideSelection = False
        Me.TimerLstVw.Location = New System.Drawing.Point(12, 170)
        Me.TimerLstVw.MultiSelect = False
        Me.TimerLstVw.Name = "TimerLstVw"
        Me.TimerLstVw.Size = New System.Drawing.Size(616, 230)
        Me.TimerLstVw.TabIndex = 13
        Me.TimerLstVw.UseCompatibleStateImageBehavior = False
        Me.TimerLstVw.View = System.Windows.Forms.View.Details
        '
        'PartCol
        '
        Me.PartCol.Text = "Part Number"
        Me.PartCol.Width = 100
        '
        'OpCol
        '
        Me.OpCol.Text = "Operator ID"
        Me.OpCol.Width = 85
        '
        'JobCol
        '
        Me.JobCol.Text = "Job Number"
        Me.JobCol.Width = 85
        '
        'SerialCol
        '
        Me.SerialCol.Text = "Serial Number"
        Me.SerialCol.Width = 85
        '
        'RemainingCol
        '
        Me.RemainingCol.Text = "Remaining"
        Me.RemainingCol.Width = 80
        '
        'StatusCol
        '
        Me.StatusCol.Text = "Status"
        Me.StatusCol.Width = 65
        '
        'CountTimer
        '
        Me.CountTimer.Interval = 1000
        '
        'MainForm
        '
        Me.AcceptButton = Me.AddPartBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 412)
        Me.Controls.Add(Me.TimerLstVw)
        Me.Controls.Add(Me.AddPartBtn)
        Me.Controls.Add(Me.SoakTxBx)
        Me.Controls.Add(Me.SoakLbl)
        Me.Controls.Add(Me.SerialTxBx)
        Me.Controls.Add(Me.SerialLbl)
        Me.Controls.Add(Me.PartTxBx)
        Me.Controls.Add(Me.PartLbl)
        Me.Controls.Add(Me.JobTxBx)
        Me.Controls.Add(Me.JobLbl)
        Me.Controls.Add(Me.OpTxBx)
        Me.Controls.Add(Me.OpLbl)
        Me.Controls.Add(Me.MonitorStatusLbl)
        Me.Controls.Add(Me.lblTitle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Soak Timer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As Label
    Friend WithEvents MonitorStatusLbl As Label
    Friend WithEvents OpLbl As Label
    Friend WithEvents OpTxBx As TextBox
    Friend WithEvents JobLbl As Label
    Friend WithEvents JobTxBx As TextBox
    Friend WithEvents PartLbl As Label
    Friend WithEvents PartTxBx As TextBox
    Friend WithEvents SerialLbl As Label
    Friend WithEvents SerialTxBx As TextBox
    Friend WithEvents SoakLbl As Label
    Friend WithEvents SoakTxBx As TextBox
    Friend WithEvents AddPartBtn As Button
    Friend WithEvents TimerLstVw As ListView
    Friend WithEvents PartCol As ColumnHeader
    Friend WithEvents OpCol As ColumnHeader
    Friend WithEvents JobCol As ColumnHeader
    Friend WithEvents SerialCol As ColumnHeader
    Friend WithEvents RemainingCol As ColumnHeader
    Friend WithEvents StatusCol As ColumnHeader
    Friend WithEvents CountTimer As System.Windows.Forms.Timer
End Class
