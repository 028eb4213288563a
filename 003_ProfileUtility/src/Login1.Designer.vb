<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Login1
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
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.UserNameTxBx = New System.Windows.Forms.TextBox()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.PasswordTxBx = New System.Windows.Forms.TextBox()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.PINLbl = New System.Windows.Forms.Label()
        Me.PINTxBx = New System.Windows.Forms.TextBox()
        Me.LoginBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'UserNameLbl
        '
        Me.UserNameLbl.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLbl.Location = New System.Drawing.Point(20, 24)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(110, 21)
        Me.UserNameLbl.TabIndex = 0
        Me.UserNameLbl.Text = "User Name:"
        '
        'UserNameTxBx
        '
        Me.UserNameTxBx.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameTxBx.Location = New System.Drawing.Point(135, 21)
        Me.UserNameTxBx.Name = "UserNameTxBx"
        Me.UserNameTxBx.Size = New System.Drawing.Size(200, 27)
        Me.UserNameTxBx.TabIndex = 1
        '
        'PasswordLbl
        '
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.Location = New System.Drawing.Point(20, 64)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(110, 21)
        Me.PasswordLbl.TabIndex = 2
        Me.PasswordLbl.Text = "Password:"
        '
        'PasswordTxBx
        '
        Me.PasswordTxBx.UseSystemPasswordChar = True
        Me.PasswordTxBx.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTxBx.Location = New System.Drawing.Point(135, 61)
        Me.PasswordTxBx.Name = "PasswordTxBx"
        Me.PasswordTxBx.Size = New System.Drawing.Size(200, 27)
        Me.PasswordTxBx.TabIndex = 3
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShowPWBtn.Location = New System.Drawing.Point(342, 59)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(60, 31)
        Me.ShowPWBtn.TabIndex = 4
        Me.ShowPWBtn.Text = "Show"
        Me.ShowPWBtn.UseVisualStyleBackColor = True
        '
        'PINLbl
        '
        Me.PINLbl.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PINLbl.Location = New System.Drawing.Point(20, 104)
        Me.PINLbl.Name = "PINLbl"
        Me.PINLbl.Size = New System.Drawing.Size(110, 21)
        Me.PINLbl.TabIndex = 5
        Me.PINLbl.Text = "PIN:"
        '
        'PINTxBx
        '
        Me.PINTxBx.UseSystemPasswordChar = True
        Me.PINTxBx.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PINTxBx.Location = New System.Drawing.Point(135, 101)
        Me.PINTxBx.Name = "PINTxBx"
        Me.PINTxBx.Size = New System.Drawing.Size(200, 27)
        Me.PINTxBx.TabIndex = 6
        '
        'LoginBtn
        '
        Me.LoginBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginBtn.Location = New System.Drawing.Point(135, 150)
        Me.LoginBtn.Name = "LoginBtn"
        Me.LoginBtn.Size = New System.Drawing.Size(95, 36)
        Me.LoginBtn.TabIndex = 7
        Me.LoginBtn.Text = "Login"
        Me.LoginBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(240, 150)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(95, 36)
        Me.CancelBtn.TabIndex = 8
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'Login1
        '
        Me.AcceptButton = Me.LoginBtn
        Me.CancelButton = Me.CancelBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 205)
        Me.Controls.Add(Me.UserNameLbl)
        Me.Controls.Add(Me.UserNameTxBx)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.PasswordTxBx)
        Me.Controls.Add(Me.ShowPWBtn)
        Me.Controls.Add(Me.PINLbl)
        Me.Controls.Add(Me.PINTxBx)
        Me.Controls.Add(Me.LoginBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Login1"
        Me.Text = "Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents UserNameLbl As Label
    Friend WithEvents UserNameTxBx As TextBox
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents PasswordTxBx As TextBox
    Friend WithEvents ShowPWBtn As Button
    Friend WithEvents PINLbl As Label
    Friend WithEvents PINTxBx As TextBox
    Friend WithEvents LoginBtn As Button
    Friend WithEvents CancelBtn As Button
End Class
