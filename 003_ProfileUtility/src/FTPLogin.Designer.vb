<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FTPLogin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FTPLogin))
        Me.FTPSiteLbl = New System.Windows.Forms.Label()
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.FTPSiteTxBx = New System.Windows.Forms.TextBox()
        Me.FTPUserNameTxBx = New System.Windows.Forms.TextBox()
        Me.FTPPasswordTxBx = New System.Windows.Forms.TextBox()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PortTxBx = New System.Windows.Forms.TextBox()
        Me.PortLbl = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'FTPSiteLbl
        '
        Me.FTPSiteLbl.AutoSize = True
        Me.FTPSiteLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPSiteLbl.Location = New System.Drawing.Point(9, 43)
        Me.FTPSiteLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FTPSiteLbl.Name = "FTPSiteLbl"
        Me.FTPSiteLbl.Size = New System.Drawing.Size(90, 15)
        Me.FTPSiteLbl.TabIndex = 0
        Me.FTPSiteLbl.Text = "FTP Site Address:"
        '
        'UserNameLbl
        '
        Me.UserNameLbl.AutoSize = True
        Me.UserNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLbl.Location = New System.Drawing.Point(26, 113)
        Me.UserNameLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(57, 15)
        Me.UserNameLbl.TabIndex = 1
        Me.UserNameLbl.Text = "Username:"
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.Location = New System.Drawing.Point(26, 145)
        Me.PasswordLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(54, 15)
        Me.PasswordLbl.TabIndex = 2
        Me.PasswordLbl.Text = "Password:"
        '
        'FTPSiteTxBx
        '
        Me.FTPSiteTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPSiteTxBx.Location = New System.Drawing.Point(122, 39)
        Me.FTPSiteTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.FTPSiteTxBx.Name = "FTPSiteTxBx"
        Me.FTPSiteTxBx.Size = New System.Drawing.Size(306, 22)
        Me.FTPSiteTxBx.TabIndex = 3
        '
        'FTPUserNameTxBx
        '
        Me.FTPUserNameTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPUserNameTxBx.Location = New System.Drawing.Point(122, 113)
        Me.FTPUserNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.FTPUserNameTxBx.Name = "FTPUserNameTxBx"
        Me.FTPUserNameTxBx.Size = New System.Drawing.Size(150, 22)
        Me.FTPUserNameTxBx.TabIndex = 4
        '
        'FTPPasswordTxBx
        '
        Me.FTPPasswordTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FTPPasswordTxBx.Location = New System.Drawing.Point(122, 143)
        Me.FTPPasswordTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.FTPPasswordTxBx.Name = "FTPPasswordTxBx"
        Me.FTPPasswordTxBx.Size = New System.Drawing.Size(150, 22)
        Me.FTPPasswordTxBx.TabIndex = 5
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(172, 227)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 6
        Me.ReturnBtn.Text = "Save and Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Info
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(122, 76)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(199, 18)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Example: ftp://ftp.myftpsite.com/"
        '
        'PortTxBx
        '
        Me.PortTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortTxBx.Location = New System.Drawing.Point(122, 190)
        Me.PortTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PortTxBx.Name = "PortTxBx"
        Me.PortTxBx.Size = New System.Drawing.Size(48, 22)
        Me.PortTxBx.TabIndex = 11
        Me.PortTxBx.Text = "21"
        '
        'PortLbl
        '
        Me.PortLbl.AutoSize = True
        Me.PortLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortLbl.Location = New System.Drawing.Point(26, 194)
        Me.PortLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PortLbl.Name = "PortLbl"
        Me.PortLbl.Size = New System.Drawing.Size(71, 15)
        Me.PortLbl.TabIndex = 10
        Me.PortLbl.Text = "Port Number:"
        '
        'FTPLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 308)
        Me.Controls.Add(Me.PortTxBx)
        Me.Controls.Add(Me.PortLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.FTPPasswordTxBx)
        Me.Controls.Add(Me.FTPUserNameTxBx)
        Me.Controls.Add(Me.FTPSiteTxBx)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.UserNameLbl)
        Me.Controls.Add(Me.FTPSiteLbl)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FTPLogin"
        Me.Text = "FTP Login Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents FTPSiteLbl As Label
    Friend WithEvents UserNameLbl As Label
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents FTPSiteTxBx As TextBox
    Friend WithEvents FTPUserNameTxBx As TextBox
    Friend WithEvents FTPPasswordTxBx As TextBox
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents PortTxBx As TextBox
    Friend WithEvents PortLbl As Label
End Class
