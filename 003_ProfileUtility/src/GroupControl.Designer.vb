<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GroupControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GroupControl))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ControllerLstBx = New System.Windows.Forms.ListBox()
        Me.AddBtn = New System.Windows.Forms.Button()
        Me.RemoveBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupLstBx = New System.Windows.Forms.ListBox()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ScanInputCkBx1 = New System.Windows.Forms.CheckBox()
        Me.ScanInputCkBx2 = New System.Windows.Forms.CheckBox()
        Me.ScanInputCkBx3 = New System.Windows.Forms.CheckBox()
        Me.ScanInputCkBx4 = New System.Windows.Forms.CheckBox()
        Me.ScanInputCkBx5 = New System.Windows.Forms.CheckBox()
        Me.ScanInputCkBx6 = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Available Controllers:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(269, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Controller Group:"
        '
        'ControllerLstBx
        '
        Me.ControllerLstBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControllerLstBx.FormattingEnabled = True
        Me.ControllerLstBx.ItemHeight = 16
        Me.ControllerLstBx.Location = New System.Drawing.Point(18, 63)
        Me.ControllerLstBx.Name = "ControllerLstBx"
        Me.ControllerLstBx.Size = New System.Drawing.Size(120, 340)
        Me.ControllerLstBx.TabIndex = 3
        '
        'AddBtn
        '
        Me.AddBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddBtn.Location = New System.Drawing.Point(160, 63)
        Me.AddBtn.Name = "AddBtn"
        Me.AddBtn.Size = New System.Drawing.Size(86, 45)
        Me.AddBtn.TabIndex = 4
        Me.AddBtn.Text = "Add"
        Me.AddBtn.UseVisualStyleBackColor = True
        '
        'RemoveBtn
        '
        Me.RemoveBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RemoveBtn.Location = New System.Drawing.Point(160, 115)
        Me.RemoveBtn.Name = "RemoveBtn"
        Me.RemoveBtn.Size = New System.Drawing.Size(86, 45)
        Me.RemoveBtn.TabIndex = 360
        Me.RemoveBtn.Text = "Remove"
        Me.RemoveBtn.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(488, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 366
        Me.Label3.Text = "Assign to Group:"
        '
        'GroupLstBx
        '
        Me.GroupLstBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupLstBx.FormattingEnabled = True
        Me.GroupLstBx.ItemHeight = 16
        Me.GroupLstBx.Location = New System.Drawing.Point(272, 60)
        Me.GroupLstBx.Name = "GroupLstBx"
        Me.GroupLstBx.Size = New System.Drawing.Size(120, 340)
        Me.GroupLstBx.TabIndex = 371
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(286, 441)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 372
        Me.ReturnBtn.Text = "Exit and Save"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx1
        '
        Me.ScanInputCkBx1.AutoSize = True
        Me.ScanInputCkBx1.Checked = True
        Me.ScanInputCkBx1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx1.Location = New System.Drawing.Point(480, 60)
        Me.ScanInputCkBx1.Name = "ScanInputCkBx1"
        Me.ScanInputCkBx1.Size = New System.Drawing.Size(121, 20)
        Me.ScanInputCkBx1.TabIndex = 373
        Me.ScanInputCkBx1.Text = "Load Operator ID"
        Me.ScanInputCkBx1.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx2
        '
        Me.ScanInputCkBx2.AutoSize = True
        Me.ScanInputCkBx2.Checked = True
        Me.ScanInputCkBx2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx2.Location = New System.Drawing.Point(480, 89)
        Me.ScanInputCkBx2.Name = "ScanInputCkBx2"
        Me.ScanInputCkBx2.Size = New System.Drawing.Size(134, 20)
        Me.ScanInputCkBx2.TabIndex = 374
        Me.ScanInputCkBx2.Text = "Unload Operator ID"
        Me.ScanInputCkBx2.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx3
        '
        Me.ScanInputCkBx3.AutoSize = True
        Me.ScanInputCkBx3.Checked = True
        Me.ScanInputCkBx3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx3.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx3.Location = New System.Drawing.Point(480, 118)
        Me.ScanInputCkBx3.Name = "ScanInputCkBx3"
        Me.ScanInputCkBx3.Size = New System.Drawing.Size(94, 20)
        Me.ScanInputCkBx3.TabIndex = 375
        Me.ScanInputCkBx3.Text = "Product 1 ID"
        Me.ScanInputCkBx3.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx4
        '
        Me.ScanInputCkBx4.AutoSize = True
        Me.ScanInputCkBx4.Checked = True
        Me.ScanInputCkBx4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx4.Location = New System.Drawing.Point(480, 147)
        Me.ScanInputCkBx4.Name = "ScanInputCkBx4"
        Me.ScanInputCkBx4.Size = New System.Drawing.Size(96, 20)
        Me.ScanInputCkBx4.TabIndex = 376
        Me.ScanInputCkBx4.Text = "Product 2 ID"
        Me.ScanInputCkBx4.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx5
        '
        Me.ScanInputCkBx5.AutoSize = True
        Me.ScanInputCkBx5.Checked = True
        Me.ScanInputCkBx5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx5.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx5.Location = New System.Drawing.Point(480, 175)
        Me.ScanInputCkBx5.Name = "ScanInputCkBx5"
        Me.ScanInputCkBx5.Size = New System.Drawing.Size(74, 20)
        Me.ScanInputCkBx5.TabIndex = 377
        Me.ScanInputCkBx5.Text = "Batch ID"
        Me.ScanInputCkBx5.UseVisualStyleBackColor = True
        '
        'ScanInputCkBx6
        '
        Me.ScanInputCkBx6.AutoSize = True
        Me.ScanInputCkBx6.Checked = True
        Me.ScanInputCkBx6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ScanInputCkBx6.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScanInputCkBx6.Location = New System.Drawing.Point(480, 204)
        Me.ScanInputCkBx6.Name = "ScanInputCkBx6"
        Me.ScanInputCkBx6.Size = New System.Drawing.Size(91, 20)
        Me.ScanInputCkBx6.TabIndex = 379
        Me.ScanInputCkBx6.Text = "Load Profile"
        Me.ScanInputCkBx6.UseVisualStyleBackColor = True
        '
        'GroupControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 519)
        Me.Controls.Add(Me.ScanInputCkBx6)
        Me.Controls.Add(Me.ScanInputCkBx5)
        Me.Controls.Add(Me.ScanInputCkBx4)
        Me.Controls.Add(Me.ScanInputCkBx3)
        Me.Controls.Add(Me.ScanInputCkBx2)
        Me.Controls.Add(Me.ScanInputCkBx1)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.GroupLstBx)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RemoveBtn)
        Me.Controls.Add(Me.AddBtn)
        Me.Controls.Add(Me.ControllerLstBx)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GroupControl"
        Me.Text = "Setup Group Control"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ControllerLstBx As ListBox
    Friend WithEvents AddBtn As Button
    Friend WithEvents RemoveBtn As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupLstBx As ListBox
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents ScanInputCkBx1 As CheckBox
    Friend WithEvents ScanInputCkBx2 As CheckBox
    Friend WithEvents ScanInputCkBx3 As CheckBox
    Friend WithEvents ScanInputCkBx4 As CheckBox
    Friend WithEvents ScanInputCkBx5 As CheckBox
    Friend WithEvents ScanInputCkBx6 As CheckBox
End Class
