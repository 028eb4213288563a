<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Keyboard1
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
        Me.Display1 = New System.Windows.Forms.TextBox()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.Btn9 = New System.Windows.Forms.Button()
        Me.ClearBtn = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.BackBtn = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.MinusBtn = New System.Windows.Forms.Button()
        Me.Btn0 = New System.Windows.Forms.Button()
        Me.DotBtn = New System.Windows.Forms.Button()
        Me.EnterBtn = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Display1
        '
        Me.Display1.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Display1.Location = New System.Drawing.Point(12, 12)
        Me.Display1.Name = "Display1"
        Me.Display1.Size = New System.Drawing.Size(300, 43)
        Me.Display1.TabIndex = 0
        Me.Display1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btn7
        '
        Me.Btn7.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn7.Location = New System.Drawing.Point(12, 65)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(69, 60)
        Me.Btn7.TabIndex = 1
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = True
        '
        'Btn8
        '
        Me.Btn8.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn8.Location = New System.Drawing.Point(89, 65)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(69, 60)
        Me.Btn8.TabIndex = 2
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = True
        '
        'Btn9
        '
        Me.Btn9.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn9.Location = New System.Drawing.Point(166, 65)
        Me.Btn9.Name = "Btn9"
        Me.Btn9.Size = New System.Drawing.Size(69, 60)
        Me.Btn9.TabIndex = 3
        Me.Btn9.Text = "9"
        Me.Btn9.UseVisualStyleBackColor = True
        '
        'ClearBtn
        '
        Me.ClearBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearBtn.Location = New System.Drawing.Point(243, 65)
        Me.ClearBtn.Name = "ClearBtn"
        Me.ClearBtn.Size = New System.Drawing.Size(69, 60)
        Me.ClearBtn.TabIndex = 4
        Me.ClearBtn.Text = "CLR"
        Me.ClearBtn.UseVisualStyleBackColor = True
        '
        'Btn4
        '
        Me.Btn4.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn4.Location = New System.Drawing.Point(12, 133)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(69, 60)
        Me.Btn4.TabIndex = 5
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = True
        '
        'Btn5
        '
        Me.Btn5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn5.Location = New System.Drawing.Point(89, 133)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(69, 60)
        Me.Btn5.TabIndex = 6
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = True
        '
        'Btn6
        '
        Me.Btn6.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn6.Location = New System.Drawing.Point(166, 133)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(69, 60)
        Me.Btn6.TabIndex = 7
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = True
        '
        'BackBtn
        '
        Me.BackBtn.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BackBtn.Location = New System.Drawing.Point(243, 133)
        Me.BackBtn.Name = "BackBtn"
        Me.BackBtn.Size = New System.Drawing.Size(69, 60)
        Me.BackBtn.TabIndex = 8
        Me.BackBtn.Text = "<-"
        Me.BackBtn.UseVisualStyleBackColor = True
        '
        'Btn1
        '
        Me.Btn1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn1.Location = New System.Drawing.Point(12, 201)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(69, 60)
        Me.Btn1.TabIndex = 9
        Me.Btn1.Text = "1"
        Me.Btn1.UseVisualStyleBackColor = True
        '
        'Btn2
        '
        Me.Btn2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn2.Location = New System.Drawing.Point(89, 201)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(69, 60)
        Me.Btn2.TabIndex = 10
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = True
        '
        'Btn3
        '
        Me.Btn3.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn3.Location = New System.Drawing.Point(166, 201)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(69, 60)
        Me.Btn3.TabIndex = 11
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = True
        '
        'MinusBtn
        '
        Me.MinusBtn.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinusBtn.Location = New System.Drawing.Point(243, 201)
        Me.MinusBtn.Name = "MinusBtn"
        Me.MinusBtn.Size = New System.Drawing.Size(69, 60)
        Me.MinusBtn.TabIndex = 12
        Me.MinusBtn.Text = "-"
        Me.MinusBtn.UseVisualStyleBackColor = True
        '
        'Btn0
        '
        Me.Btn0.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn0.Location = New System.Drawing.Point(12, 269)
        Me.Btn0.Name = "Btn0"
        Me.Btn0.Size = New System.Drawing.Size(69, 60)
        Me.Btn0.TabIndex = 13
        Me.Btn0.Text = "0"
        Me.Btn0.UseVisualStyleBackColor = True
        '
        'DotBtn
        '
        Me.DotBtn.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DotBtn.Location = New System.Drawing.Point(89, 269)
        Me.DotBtn.Name = "DotBtn"
        Me.DotBtn.Size = New System.Drawing.Size(69, 60)
        Me.DotBtn.TabIndex = 14
        Me.DotBtn.Text = "."
        Me.DotBtn.UseVisualStyleBackColor = True
        '
        'EnterBtn
        '
        Me.EnterBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnterBtn.Location = New System.Drawing.Point(166, 269)
        Me.EnterBtn.Name = "EnterBtn"
        Me.EnterBtn.Size = New System.Drawing.Size(69, 60)
        Me.EnterBtn.TabIndex = 15
        Me.EnterBtn.Text = "Enter"
        Me.EnterBtn.UseVisualStyleBackColor = True
        '
        'CancelBtn
        '
        Me.CancelBtn.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelBtn.Location = New System.Drawing.Point(243, 269)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(69, 60)
        Me.CancelBtn.TabIndex = 16
        Me.CancelBtn.Text = "Cancel"
        Me.CancelBtn.UseVisualStyleBackColor = True
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'Keyboard1
        '
        Me.AcceptButton = Me.EnterBtn
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(324, 337)
        Me.Controls.Add(Me.Display1)
        Me.Controls.Add(Me.Btn7)
        Me.Controls.Add(Me.Btn8)
        Me.Controls.Add(Me.Btn9)
        Me.Controls.Add(Me.ClearBtn)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn6)
        Me.Controls.Add(Me.BackBtn)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.MinusBtn)
        Me.Controls.Add(Me.Btn0)
        Me.Controls.Add(Me.DotBtn)
        Me.Controls.Add(Me.EnterBtn)
        Me.Controls.Add(Me.CancelBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Keyboard1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Keypad"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Display1 As TextBox
    Friend WithEvents Btn7 As Button
    Friend WithEvents Btn8 As Button
    Friend WithEvents Btn9 As Button
    Friend WithEvents ClearBtn As Button
    Friend WithEvents Btn4 As Button
    Friend WithEvents Btn5 As Button
    Friend WithEvents Btn6 As Button
    Friend WithEvents BackBtn As Button
    Friend WithEvents Btn1 As Button
    Friend WithEvents Btn2 As Button
    Friend WithEvents Btn3 As Button
    Friend WithEvents MinusBtn As Button
    Friend WithEvents Btn0 As Button
    Friend WithEvents DotBtn As Button
    Friend WithEvents EnterBtn As Button
    Friend WithEvents CancelBtn As Button
End Class
