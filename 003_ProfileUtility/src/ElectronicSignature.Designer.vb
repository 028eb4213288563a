<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ElectronicSignature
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ElectronicSignature))
        Me.AcceptRBtn = New System.Windows.Forms.RadioButton()
        Me.RejectRBtn = New System.Windows.Forms.RadioButton()
        Me.MeaningTxBx = New System.Windows.Forms.RichTextBox()
        Me.MeaningLbl = New System.Windows.Forms.Label()
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.PINLbl = New System.Windows.Forms.Label()
        Me.UserNameTxBx = New System.Windows.Forms.TextBox()
        Me.PasswordTxBx = New System.Windows.Forms.TextBox()
        Me.PINTxBx = New System.Windows.Forms.TextBox()
        Me.SignBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'AcceptRBtn
        '
        Me.AcceptRBtn.AutoSize = True
        Me.AcceptRBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AcceptRBtn.Location = New System.Drawing.Point(9, 27)
        Me.AcceptRBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.AcceptRBtn.Name = "AcceptRBtn"
        Me.AcceptRBtn.Size = New System.Drawing.Size(113, 20)
        Me.AcceptRBtn.TabIndex = 0
        Me.AcceptRBtn.TabStop = True
        Me.AcceptRBtn.Text = "Accept changes"
        Me.AcceptRBtn.UseVisualStyleBackColor = True
        '
        'RejectRBtn
        '
        Me.RejectRBtn.AutoSize = True
        Me.RejectRBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RejectRBtn.Location = New System.Drawing.Point(9, 62)
        Me.RejectRBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.RejectRBtn.Name = "RejectRBtn"
        Me.RejectRBtn.Size = New System.Drawing.Size(110, 20)
        Me.RejectRBtn.TabIndex = 1
        Me.RejectRBtn.TabStop = True
        Me.RejectRBtn.Text = "Reject changes"
        Me.RejectRBtn.UseVisualStyleBackColor = True
        '
        'MeaningTxBx
        '
        Me.MeaningTxBx.Location = New System.Drawing.Point(15, 153)
        Me.MeaningTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.MeaningTxBx.Name = "MeaningTxBx"
        Me.MeaningTxBx.Size = New System.Drawing.Size(289, 131)
        Me.MeaningTxBx.TabIndex = 2
        Me.MeaningTxBx.Text = ""
        '
        'MeaningLbl
        '
        Me.MeaningLbl.AutoSize = True
        Me.MeaningLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MeaningLbl.Location = New System.Drawing.Point(15, 133)
        Me.MeaningLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.MeaningLbl.Name = "MeaningLbl"
        Me.MeaningLbl.Size = New System.Drawing.Size(116, 16)
        Me.MeaningLbl.TabIndex = 3
        Me.MeaningLbl.Text = "Meaning of change:"
        '
        'UserNameLbl
        '
        Me.UserNameLbl.AutoSize = True
        Me.UserNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLbl.Location = New System.Drawing.Point(15, 333)
        Me.UserNameLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(68, 16)
        Me.UserNameLbl.TabIndex = 4
        Me.UserNameLbl.Text = "Username:"
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.Location = New System.Drawing.Point(15, 370)
        Me.PasswordLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(64, 16)
        Me.PasswordLbl.TabIndex = 5
        Me.PasswordLbl.Text = "Password:"
        '
        'PINLbl
        '
        Me.PINLbl.AutoSize = True
        Me.PINLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PINLbl.Location = New System.Drawing.Point(46, 404)
        Me.PINLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PINLbl.Name = "PINLbl"
        Me.PINLbl.Size = New System.Drawing.Size(30, 16)
        Me.PINLbl.TabIndex = 6
        Me.PINLbl.Text = "PIN:"
        '
        'UserNameTxBx
        '
        Me.UserNameTxBx.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameTxBx.Location = New System.Drawing.Point(82, 333)
        Me.UserNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.UserNameTxBx.Name = "UserNameTxBx"
        Me.UserNameTxBx.Size = New System.Drawing.Size(113, 23)
        Me.UserNameTxBx.TabIndex = 7
        '
        'PasswordTxBx
        '
        Me.PasswordTxBx.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTxBx.Location = New System.Drawing.Point(82, 370)
        Me.PasswordTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PasswordTxBx.Name = "PasswordTxBx"
        Me.PasswordTxBx.Size = New System.Drawing.Size(113, 23)
        Me.PasswordTxBx.TabIndex = 8
        Me.PasswordTxBx.UseSystemPasswordChar = True
        '
        'PINTxBx
        '
        Me.PINTxBx.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PINTxBx.Location = New System.Drawing.Point(82, 402)
        Me.PINTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PINTxBx.Name = "PINTxBx"
        Me.PINTxBx.Size = New System.Drawing.Size(50, 23)
        Me.PINTxBx.TabIndex = 9
        '
        'SignBtn
        '
        Me.SignBtn.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.SignBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SignBtn.Location = New System.Drawing.Point(21, 457)
        Me.SignBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.SignBtn.Name = "SignBtn"
        Me.SignBtn.Size = New System.Drawing.Size(111, 60)
        Me.SignBtn.TabIndex = 10
        Me.SignBtn.Text = "Sign"
        Me.SignBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(192, 457)
        Me.CancelBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(111, 60)
        Me.CancelBtn.TabIndex = 11
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.BackColor = System.Drawing.Color.Transparent
        Me.ShowPWBtn.Image = CType(resources.GetObject("ShowPWBtn.Image"), System.Drawing.Image)
        Me.ShowPWBtn.Location = New System.Drawing.Point(217, 324)
        Me.ShowPWBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(68, 84)
        Me.ShowPWBtn.TabIndex = 12
        Me.ShowPWBtn.UseVisualStyleBackColor = False
        '
        'ElectronicSignature
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 527)
        Me.ControlBox = False
        Me.Controls.Add(Me.ShowPWBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.SignBtn)
        Me.Controls.Add(Me.PINTxBx)
        Me.Controls.Add(Me.PasswordTxBx)
        Me.Controls.Add(Me.UserNameTxBx)
        Me.Controls.Add(Me.PINLbl)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.UserNameLbl)
        Me.Controls.Add(Me.MeaningLbl)
        Me.Controls.Add(Me.MeaningTxBx)
        Me.Controls.Add(Me.RejectRBtn)
        Me.Controls.Add(Me.AcceptRBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "ElectronicSignature"
        Me.Text = "Electronic Signature"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents AcceptRBtn As RadioButton
    Friend WithEvents RejectRBtn As RadioButton
    Friend WithEvents MeaningTxBx As RichTextBox
    Friend WithEvents MeaningLbl As Label
    Friend WithEvents UserNameLbl As Label
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents PINLbl As Label
    Friend WithEvents UserNameTxBx As TextBox
    Friend WithEvents PasswordTxBx As TextBox
    Friend WithEvents PINTxBx As TextBox
    Friend WithEvents SignBtn As Button
    Friend WithEvents CancelBtn As Button
    Friend WithEvents ShowPWBtn As Button
End Class
