<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MqttSetup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MqttSetup))
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.ComStatusLbl = New System.Windows.Forms.Label()
        Me.ComLbl = New System.Windows.Forms.Label()
        Me.ActiveCntlLbl = New System.Windows.Forms.Label()
        Me.ActLbl = New System.Windows.Forms.Label()
        Me.ServerTxBx = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PortLbl = New System.Windows.Forms.Label()
        Me.PortTxBx = New System.Windows.Forms.TextBox()
        Me.UserTxBx = New System.Windows.Forms.TextBox()
        Me.UserLbl = New System.Windows.Forms.Label()
        Me.PasswordTxBx = New System.Windows.Forms.TextBox()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.TestBtn = New System.Windows.Forms.Button()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.ClientIDLbl = New System.Windows.Forms.Label()
        Me.DisconnectBtn = New System.Windows.Forms.Button()
        Me.EnableCkBx = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(233, 344)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 1
        Me.ReturnBtn.Text = "Return" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and Save"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'ComStatusLbl
        '
        Me.ComStatusLbl.AutoSize = True
        Me.ComStatusLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComStatusLbl.Location = New System.Drawing.Point(379, 350)
        Me.ComStatusLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ComStatusLbl.Name = "ComStatusLbl"
        Me.ComStatusLbl.Size = New System.Drawing.Size(117, 16)
        Me.ComStatusLbl.TabIndex = 2
        Me.ComStatusLbl.Text = "Connection Closed:"
        '
        'ComLbl
        '
        Me.ComLbl.AutoSize = True
        Me.ComLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComLbl.Location = New System.Drawing.Point(379, 388)
        Me.ComLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ComLbl.Name = "ComLbl"
        Me.ComLbl.Size = New System.Drawing.Size(54, 16)
        Me.ComLbl.TabIndex = 3
        Me.ComLbl.Text = "Off-Line"
        '
        'ActiveCntlLbl
        '
        Me.ActiveCntlLbl.AutoSize = True
        Me.ActiveCntlLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActiveCntlLbl.Location = New System.Drawing.Point(9, 380)
        Me.ActiveCntlLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ActiveCntlLbl.Name = "ActiveCntlLbl"
        Me.ActiveCntlLbl.Size = New System.Drawing.Size(92, 16)
        Me.ActiveCntlLbl.TabIndex = 4
        Me.ActiveCntlLbl.Text = "Active Control:"
        '
        'ActLbl
        '
        Me.ActLbl.AutoSize = True
        Me.ActLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActLbl.Location = New System.Drawing.Point(9, 400)
        Me.ActLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ActLbl.Name = "ActLbl"
        Me.ActLbl.Size = New System.Drawing.Size(89, 16)
        Me.ActLbl.TabIndex = 5
        Me.ActLbl.Text = "Control Empty"
        '
        'ServerTxBx
        '
        Me.ServerTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerTxBx.Location = New System.Drawing.Point(9, 180)
        Me.ServerTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ServerTxBx.Name = "ServerTxBx"
        Me.ServerTxBx.Size = New System.Drawing.Size(613, 23)
        Me.ServerTxBx.TabIndex = 6
        Me.ServerTxBx.Text = "MQTT Cloud Server Host Address or  ProcessView Server IP Address"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 152)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(243, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Broker/Server URL Address or IP address:"
        '
        'PortLbl
        '
        Me.PortLbl.AutoSize = True
        Me.PortLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortLbl.Location = New System.Drawing.Point(439, 78)
        Me.PortLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PortLbl.Name = "PortLbl"
        Me.PortLbl.Size = New System.Drawing.Size(107, 16)
        Me.PortLbl.TabIndex = 8
        Me.PortLbl.Text = "Server Port Used:"
        '
        'PortTxBx
        '
        Me.PortTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortTxBx.Location = New System.Drawing.Point(442, 99)
        Me.PortTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PortTxBx.Name = "PortTxBx"
        Me.PortTxBx.Size = New System.Drawing.Size(103, 23)
        Me.PortTxBx.TabIndex = 9
        Me.PortTxBx.Text = "1883"
        '
        'UserTxBx
        '
        Me.UserTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserTxBx.Location = New System.Drawing.Point(78, 13)
        Me.UserTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.UserTxBx.Name = "UserTxBx"
        Me.UserTxBx.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.UserTxBx.Size = New System.Drawing.Size(544, 23)
        Me.UserTxBx.TabIndex = 11
        '
        'UserLbl
        '
        Me.UserLbl.AutoSize = True
        Me.UserLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserLbl.Location = New System.Drawing.Point(7, 16)
        Me.UserLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UserLbl.Name = "UserLbl"
        Me.UserLbl.Size = New System.Drawing.Size(68, 16)
        Me.UserLbl.TabIndex = 10
        Me.UserLbl.Text = "Username:"
        '
        'PasswordTxBx
        '
        Me.PasswordTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTxBx.Location = New System.Drawing.Point(78, 70)
        Me.PasswordTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PasswordTxBx.Name = "PasswordTxBx"
        Me.PasswordTxBx.Size = New System.Drawing.Size(229, 23)
        Me.PasswordTxBx.TabIndex = 13
        Me.PasswordTxBx.UseSystemPasswordChar = True
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.Location = New System.Drawing.Point(12, 74)
        Me.PasswordLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(64, 16)
        Me.PasswordLbl.TabIndex = 12
        Me.PasswordLbl.Text = "Password:"
        '
        'TestBtn
        '
        Me.TestBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TestBtn.Location = New System.Drawing.Point(375, 264)
        Me.TestBtn.Name = "TestBtn"
        Me.TestBtn.Size = New System.Drawing.Size(110, 65)
        Me.TestBtn.TabIndex = 14
        Me.TestBtn.Text = "Connect" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Server"
        Me.TestBtn.UseVisualStyleBackColor = True
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLbl.Location = New System.Drawing.Point(9, 215)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(201, 150)
        Me.InfoLbl.TabIndex = 15
        Me.InfoLbl.Text = "Example: MQTT Cloud Services" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "emqx.com Host Addre" & _
            "ss:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "broker01.cloud.example " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "flespi.com" & _
            " Host Address:  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mqtt.flespi.io" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exa" & _
            "mple ProcessView Server IP Address:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "10.0.0. 45"
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.BackgroundImage = CType(resources.GetObject("ShowPWBtn.BackgroundImage"), System.Drawing.Image)
        Me.ShowPWBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowPWBtn.Location = New System.Drawing.Point(320, 45)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(70, 81)
        Me.ShowPWBtn.TabIndex = 16
        Me.ShowPWBtn.UseVisualStyleBackColor = True
        '
        'ClientIDLbl
        '
        Me.ClientIDLbl.AutoSize = True
        Me.ClientIDLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClientIDLbl.Location = New System.Drawing.Point(379, 367)
        Me.ClientIDLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.ClientIDLbl.Name = "ClientIDLbl"
        Me.ClientIDLbl.Size = New System.Drawing.Size(64, 16)
        Me.ClientIDLbl.TabIndex = 17
        Me.ClientIDLbl.Text = "ClientID#:"
        '
        'DisconnectBtn
        '
        Me.DisconnectBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DisconnectBtn.Location = New System.Drawing.Point(512, 264)
        Me.DisconnectBtn.Name = "DisconnectBtn"
        Me.DisconnectBtn.Size = New System.Drawing.Size(110, 65)
        Me.DisconnectBtn.TabIndex = 18
        Me.DisconnectBtn.Text = "Disconnect from  Server"
        Me.DisconnectBtn.UseVisualStyleBackColor = True
        '
        'EnableCkBx
        '
        Me.EnableCkBx.AutoSize = True
        Me.EnableCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnableCkBx.Location = New System.Drawing.Point(383, 233)
        Me.EnableCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.EnableCkBx.Name = "EnableCkBx"
        Me.EnableCkBx.Size = New System.Drawing.Size(194, 20)
        Me.EnableCkBx.TabIndex = 19
        Me.EnableCkBx.Text = "Enable MQTT Client at Startup"
        Me.EnableCkBx.UseVisualStyleBackColor = True
        '
        'MqttSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 422)
        Me.Controls.Add(Me.EnableCkBx)
        Me.Controls.Add(Me.DisconnectBtn)
        Me.Controls.Add(Me.ClientIDLbl)
        Me.Controls.Add(Me.ShowPWBtn)
        Me.Controls.Add(Me.InfoLbl)
        Me.Controls.Add(Me.TestBtn)
        Me.Controls.Add(Me.PasswordTxBx)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.UserTxBx)
        Me.Controls.Add(Me.UserLbl)
        Me.Controls.Add(Me.PortTxBx)
        Me.Controls.Add(Me.PortLbl)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ServerTxBx)
        Me.Controls.Add(Me.ActLbl)
        Me.Controls.Add(Me.ActiveCntlLbl)
        Me.Controls.Add(Me.ComLbl)
        Me.Controls.Add(Me.ComStatusLbl)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "MqttSetup"
        Me.Text = "ProcessView Client Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents ComStatusLbl As Label
    Friend WithEvents ComLbl As Label
    Friend WithEvents ActiveCntlLbl As Label
    Friend WithEvents ActLbl As Label
    Friend WithEvents ServerTxBx As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents PortLbl As Label
    Friend WithEvents PortTxBx As TextBox
    Friend WithEvents UserTxBx As TextBox
    Friend WithEvents UserLbl As Label
    Friend WithEvents PasswordTxBx As TextBox
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents TestBtn As Button
    Friend WithEvents InfoLbl As Label
    Friend WithEvents ShowPWBtn As Button
    Friend WithEvents ClientIDLbl As Label
    Friend WithEvents DisconnectBtn As Button
    Friend WithEvents EnableCkBx As CheckBox
End Class
