<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class ChangePassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChangePassword))
        Me.CurrentPWLbl = New System.Windows.Forms.Label()
        Me.CurrentPWTxBx = New System.Windows.Forms.TextBox()
        Me.NewPWTxBx = New System.Windows.Forms.TextBox()
        Me.NewPWLbl = New System.Windows.Forms.Label()
        Me.ConfirmPWTxBx = New System.Windows.Forms.TextBox()
        Me.ConfirmPWLbl = New System.Windows.Forms.Label()
        Me.SubmitBtn = New System.Windows.Forms.Button()
        Me.CurrentPinTxBx = New System.Windows.Forms.TextBox()
        Me.CurrentPinLbl = New System.Windows.Forms.Label()
        Me.NewPinTxBx = New System.Windows.Forms.TextBox()
        Me.NewPinLbl = New System.Windows.Forms.Label()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CurrentPWLbl
        '
        Me.CurrentPWLbl.AutoSize = True
        Me.CurrentPWLbl.Location = New System.Drawing.Point(34, 23)
        Me.CurrentPWLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CurrentPWLbl.Name = "CurrentPWLbl"
        Me.CurrentPWLbl.Size = New System.Drawing.Size(95, 15)
        Me.CurrentPWLbl.TabIndex = 0
        Me.CurrentPWLbl.Text = "Current Password:"
        '
        'CurrentPWTxBx
        '
        Me.CurrentPWTxBx.Location = New System.Drawing.Point(37, 42)
        Me.CurrentPWTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.CurrentPWTxBx.Name = "CurrentPWTxBx"
        Me.CurrentPWTxBx.ReadOnly = True
        Me.CurrentPWTxBx.Size = New System.Drawing.Size(128, 22)
        Me.CurrentPWTxBx.TabIndex = 1
        '
        'NewPWTxBx
        '
        Me.NewPWTxBx.Location = New System.Drawing.Point(37, 107)
        Me.NewPWTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.NewPWTxBx.Name = "NewPWTxBx"
        Me.NewPWTxBx.Size = New System.Drawing.Size(128, 22)
        Me.NewPWTxBx.TabIndex = 3
        Me.NewPWTxBx.UseSystemPasswordChar = True
        '
        'NewPWLbl
        '
        Me.NewPWLbl.AutoSize = True
        Me.NewPWLbl.Location = New System.Drawing.Point(34, 88)
        Me.NewPWLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.NewPWLbl.Name = "NewPWLbl"
        Me.NewPWLbl.Size = New System.Drawing.Size(79, 15)
        Me.NewPWLbl.TabIndex = 2
        Me.NewPWLbl.Text = "New Password:"
        '
        'ConfirmPWTxBx
        '
        Me.ConfirmPWTxBx.Location = New System.Drawing.Point(37, 175)
        Me.ConfirmPWTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ConfirmPWTxBx.Name = "ConfirmPWTxBx"
        Me.ConfirmPWTxBx.Size = New System.Drawing.Size(128, 22)
        Me.ConfirmPWTxBx.TabIndex = 5
        Me.ConfirmPWTxBx.UseSystemPasswordChar = True
        '
        'ConfirmPWLbl
        '
        Me.ConfirmPWLbl.AutoSize = True
        Me.ConfirmPWLbl.Location = New System.Drawing.Point(34, 157)
        Me.ConfirmPWLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ConfirmPWLbl.Name = "ConfirmPWLbl"
        Me.ConfirmPWLbl.Size = New System.Drawing.Size(96, 15)
        Me.ConfirmPWLbl.TabIndex = 4
        Me.ConfirmPWLbl.Text = "Confirm Password:"
        '
        'SubmitBtn
        '
        Me.SubmitBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SubmitBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitBtn.Location = New System.Drawing.Point(97, 327)
        Me.SubmitBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.SubmitBtn.Name = "SubmitBtn"
        Me.SubmitBtn.Size = New System.Drawing.Size(122, 66)
        Me.SubmitBtn.TabIndex = 6
        Me.SubmitBtn.Text = "Submit"
        Me.SubmitBtn.UseVisualStyleBackColor = True
        '
        'CurrentPinTxBx
        '
        Me.CurrentPinTxBx.Location = New System.Drawing.Point(37, 233)
        Me.CurrentPinTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.CurrentPinTxBx.MaxLength = 4
        Me.CurrentPinTxBx.Name = "CurrentPinTxBx"
        Me.CurrentPinTxBx.Size = New System.Drawing.Size(48, 22)
        Me.CurrentPinTxBx.TabIndex = 8
        '
        'CurrentPinLbl
        '
        Me.CurrentPinLbl.AutoSize = True
        Me.CurrentPinLbl.Location = New System.Drawing.Point(34, 213)
        Me.CurrentPinLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.CurrentPinLbl.Name = "CurrentPinLbl"
        Me.CurrentPinLbl.Size = New System.Drawing.Size(67, 15)
        Me.CurrentPinLbl.TabIndex = 7
        Me.CurrentPinLbl.Text = "Current PIN:"
        '
        'NewPinTxBx
        '
        Me.NewPinTxBx.Location = New System.Drawing.Point(37, 294)
        Me.NewPinTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.NewPinTxBx.MaxLength = 4
        Me.NewPinTxBx.Name = "NewPinTxBx"
        Me.NewPinTxBx.Size = New System.Drawing.Size(48, 22)
        Me.NewPinTxBx.TabIndex = 10
        '
        'NewPinLbl
        '
        Me.NewPinLbl.AutoSize = True
        Me.NewPinLbl.Location = New System.Drawing.Point(34, 276)
        Me.NewPinLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.NewPinLbl.Name = "NewPinLbl"
        Me.NewPinLbl.Size = New System.Drawing.Size(51, 15)
        Me.NewPinLbl.TabIndex = 9
        Me.NewPinLbl.Text = "New PIN:"
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.BackColor = System.Drawing.Color.Transparent
        Me.ShowPWBtn.Image = CType(resources.GetObject("ShowPWBtn.Image"), System.Drawing.Image)
        Me.ShowPWBtn.Location = New System.Drawing.Point(195, 107)
        Me.ShowPWBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(68, 84)
        Me.ShowPWBtn.TabIndex = 11
        Me.ShowPWBtn.UseVisualStyleBackColor = False
        '
        'ChangePassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 403)
        Me.Controls.Add(Me.ShowPWBtn)
        Me.Controls.Add(Me.NewPinTxBx)
        Me.Controls.Add(Me.NewPinLbl)
        Me.Controls.Add(Me.CurrentPinTxBx)
        Me.Controls.Add(Me.CurrentPinLbl)
        Me.Controls.Add(Me.SubmitBtn)
        Me.Controls.Add(Me.ConfirmPWTxBx)
        Me.Controls.Add(Me.ConfirmPWLbl)
        Me.Controls.Add(Me.NewPWTxBx)
        Me.Controls.Add(Me.NewPWLbl)
        Me.Controls.Add(Me.CurrentPWTxBx)
        Me.Controls.Add(Me.CurrentPWLbl)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ChangePassword"
        Me.Text = "Change Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CurrentPWLbl As Label
    Friend WithEvents CurrentPWTxBx As TextBox
    Friend WithEvents NewPWTxBx As TextBox
    Friend WithEvents NewPWLbl As Label
    Friend WithEvents ConfirmPWTxBx As TextBox
    Friend WithEvents ConfirmPWLbl As Label
    Friend WithEvents SubmitBtn As Button
    Friend WithEvents CurrentPinTxBx As TextBox
    Friend WithEvents CurrentPinLbl As Label
    Friend WithEvents NewPinTxBx As TextBox
    Friend WithEvents NewPinLbl As Label
    Friend WithEvents ShowPWBtn As Button
End Class
