<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccessLogin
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
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.PasswordTxBx = New System.Windows.Forms.TextBox()
        Me.OKBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'InfoLbl
        '
        Me.InfoLbl.Location = New System.Drawing.Point(12, 12)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(330, 36)
        Me.InfoLbl.TabIndex = 0
        Me.InfoLbl.Text = "Enter a password for the Access database file"
        '
        'PasswordLbl
        '
        Me.PasswordLbl.Location = New System.Drawing.Point(12, 58)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(80, 20)
        Me.PasswordLbl.TabIndex = 1
        Me.PasswordLbl.Text = "Password:"
        '
        'PasswordTxBx
        '
        Me.PasswordTxBx.UseSystemPasswordChar = True
        Me.PasswordTxBx.Location = New System.Drawing.Point(100, 55)
        Me.PasswordTxBx.Name = "PasswordTxBx"
        Me.PasswordTxBx.Size = New System.Drawing.Size(240, 22)
        Me.PasswordTxBx.TabIndex = 2
        '
        'OKBtn
        '
        Me.OKBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OKBtn.Location = New System.Drawing.Point(100, 95)
        Me.OKBtn.Name = "OKBtn"
        Me.OKBtn.Size = New System.Drawing.Size(110, 32)
        Me.OKBtn.TabIndex = 3
        Me.OKBtn.Text = "OK"
        Me.OKBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(230, 95)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(110, 32)
        Me.CancelBtn.TabIndex = 4
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'AccessLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 142)
        Me.Controls.Add(Me.InfoLbl)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.PasswordTxBx)
        Me.Controls.Add(Me.OKBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.AcceptButton = Me.OKBtn
        Me.CancelButton = Me.CancelBtn
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccessLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Access Database Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents InfoLbl As Label
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents PasswordTxBx As TextBox
    Friend WithEvents OKBtn As Button
    Friend WithEvents CancelBtn As Button
End Class
