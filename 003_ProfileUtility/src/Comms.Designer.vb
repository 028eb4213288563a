<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Comms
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Comms))
        Me.FactoryIPlbl = New System.Windows.Forms.Label()
        Me.IPaddressBtn = New System.Windows.Forms.Button()
        Me.IPAddrLabel = New System.Windows.Forms.Label()
        Me.IPLabel = New System.Windows.Forms.Label()
        Me.BaudRateCmboBx = New System.Windows.Forms.ComboBox()
        Me.SerialTitleLbl = New System.Windows.Forms.Label()
        Me.PCComLbl = New System.Windows.Forms.Label()
        Me.PortCmboBx = New System.Windows.Forms.ComboBox()
        Me.BaudRateLbl = New System.Windows.Forms.Label()
        Me.NetworkAddrBtn = New System.Windows.Forms.Button()
        Me.AddressLbl = New System.Windows.Forms.Label()
        Me.NetworkAddr = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.CommsTitle = New System.Windows.Forms.Label()
        Me.ModbusRTUCkBx = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'FactoryIPlbl
        '
        Me.FactoryIPlbl.AutoSize = True
        Me.FactoryIPlbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FactoryIPlbl.Location = New System.Drawing.Point(53, 171)
        Me.FactoryIPlbl.Name = "FactoryIPlbl"
        Me.FactoryIPlbl.Size = New System.Drawing.Size(190, 16)
        Me.FactoryIPlbl.TabIndex = 273
        Me.FactoryIPlbl.Text = "*192.168.0.222 is Factory Default"
        '
        'IPaddressBtn
        '
        Me.IPaddressBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.IPaddressBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPaddressBtn.ForeColor = System.Drawing.Color.Black
        Me.IPaddressBtn.Location = New System.Drawing.Point(234, 91)
        Me.IPaddressBtn.Name = "IPaddressBtn"
        Me.IPaddressBtn.Size = New System.Drawing.Size(122, 57)
        Me.IPaddressBtn.TabIndex = 272
        Me.IPaddressBtn.Text = "Enter IP Address"
        Me.IPaddressBtn.UseVisualStyleBackColor = True
        '
        'IPAddrLabel
        '
        Me.IPAddrLabel.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPAddrLabel.ForeColor = System.Drawing.Color.Navy
        Me.IPAddrLabel.Location = New System.Drawing.Point(72, 91)
        Me.IPAddrLabel.Name = "IPAddrLabel"
        Me.IPAddrLabel.Size = New System.Drawing.Size(156, 50)
        Me.IPAddrLabel.TabIndex = 271
        Me.IPAddrLabel.Text = "Current " & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address:"
        Me.IPAddrLabel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'IPLabel
        '
        Me.IPLabel.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IPLabel.ForeColor = System.Drawing.Color.Black
        Me.IPLabel.Location = New System.Drawing.Point(50, 145)
        Me.IPLabel.Name = "IPLabel"
        Me.IPLabel.Size = New System.Drawing.Size(194, 26)
        Me.IPLabel.TabIndex = 270
        Me.IPLabel.Text = "192.168.0.222"
        Me.IPLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BaudRateCmboBx
        '
        Me.BaudRateCmboBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaudRateCmboBx.FormattingEnabled = True
        Me.BaudRateCmboBx.Items.AddRange(New Object() {"19200", "9600"})
        Me.BaudRateCmboBx.Location = New System.Drawing.Point(262, 359)
        Me.BaudRateCmboBx.Margin = New System.Windows.Forms.Padding(6)
        Me.BaudRateCmboBx.Name = "BaudRateCmboBx"
        Me.BaudRateCmboBx.Size = New System.Drawing.Size(120, 32)
        Me.BaudRateCmboBx.TabIndex = 281
        '
        'SerialTitleLbl
        '
        Me.SerialTitleLbl.AutoSize = True
        Me.SerialTitleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SerialTitleLbl.ForeColor = System.Drawing.Color.Navy
        Me.SerialTitleLbl.Location = New System.Drawing.Point(71, 241)
        Me.SerialTitleLbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.SerialTitleLbl.Name = "SerialTitleLbl"
        Me.SerialTitleLbl.Size = New System.Drawing.Size(311, 26)
        Me.SerialTitleLbl.TabIndex = 280
        Me.SerialTitleLbl.Text = "Configure Serial Communications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.SerialTitleLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PCComLbl
        '
        Me.PCComLbl.AutoSize = True
        Me.PCComLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PCComLbl.ForeColor = System.Drawing.Color.Navy
        Me.PCComLbl.Location = New System.Drawing.Point(51, 309)
        Me.PCComLbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.PCComLbl.Name = "PCComLbl"
        Me.PCComLbl.Size = New System.Drawing.Size(191, 26)
        Me.PCComLbl.TabIndex = 279
        Me.PCComLbl.Text = "Select PC COM Port:"
        Me.PCComLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PortCmboBx
        '
        Me.PortCmboBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PortCmboBx.FormattingEnabled = True
        Me.PortCmboBx.Location = New System.Drawing.Point(262, 305)
        Me.PortCmboBx.Margin = New System.Windows.Forms.Padding(6)
        Me.PortCmboBx.Name = "PortCmboBx"
        Me.PortCmboBx.Size = New System.Drawing.Size(120, 32)
        Me.PortCmboBx.TabIndex = 278
        '
        'BaudRateLbl
        '
        Me.BaudRateLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BaudRateLbl.ForeColor = System.Drawing.Color.Navy
        Me.BaudRateLbl.Location = New System.Drawing.Point(39, 362)
        Me.BaudRateLbl.Name = "BaudRateLbl"
        Me.BaudRateLbl.Size = New System.Drawing.Size(209, 25)
        Me.BaudRateLbl.TabIndex = 277
        Me.BaudRateLbl.Text = "Select Baud Rate:"
        Me.BaudRateLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NetworkAddrBtn
        '
        Me.NetworkAddrBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.NetworkAddrBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAddrBtn.ForeColor = System.Drawing.Color.Black
        Me.NetworkAddrBtn.Location = New System.Drawing.Point(12, 437)
        Me.NetworkAddrBtn.Name = "NetworkAddrBtn"
        Me.NetworkAddrBtn.Size = New System.Drawing.Size(152, 70)
        Me.NetworkAddrBtn.TabIndex = 276
        Me.NetworkAddrBtn.Text = "Enter Network" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address (1-247)"
        Me.NetworkAddrBtn.UseVisualStyleBackColor = True
        '
        'AddressLbl
        '
        Me.AddressLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddressLbl.ForeColor = System.Drawing.Color.Navy
        Me.AddressLbl.Location = New System.Drawing.Point(170, 446)
        Me.AddressLbl.Name = "AddressLbl"
        Me.AddressLbl.Size = New System.Drawing.Size(119, 50)
        Me.AddressLbl.TabIndex = 275
        Me.AddressLbl.Text = "Current " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address:"
        Me.AddressLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NetworkAddr
        '
        Me.NetworkAddr.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkAddr.ForeColor = System.Drawing.Color.Black
        Me.NetworkAddr.Location = New System.Drawing.Point(299, 458)
        Me.NetworkAddr.Name = "NetworkAddr"
        Me.NetworkAddr.Size = New System.Drawing.Size(47, 26)
        Me.NetworkAddr.TabIndex = 274
        Me.NetworkAddr.Text = "1"
        Me.NetworkAddr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(155, 535)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 63)
        Me.ExitButton.TabIndex = 282
        Me.ExitButton.Text = "Save And " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'CommsTitle
        '
        Me.CommsTitle.AutoSize = True
        Me.CommsTitle.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommsTitle.ForeColor = System.Drawing.Color.Navy
        Me.CommsTitle.Location = New System.Drawing.Point(52, 32)
        Me.CommsTitle.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.CommsTitle.Name = "CommsTitle"
        Me.CommsTitle.Size = New System.Drawing.Size(338, 26)
        Me.CommsTitle.TabIndex = 283
        Me.CommsTitle.Text = "Configure Ethernet Communications" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CommsTitle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ModbusRTUCkBx
        '
        Me.ModbusRTUCkBx.AutoSize = True
        Me.ModbusRTUCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModbusRTUCkBx.ForeColor = System.Drawing.Color.Navy
        Me.ModbusRTUCkBx.Location = New System.Drawing.Point(39, 212)
        Me.ModbusRTUCkBx.Name = "ModbusRTUCkBx"
        Me.ModbusRTUCkBx.Size = New System.Drawing.Size(338, 30)
        Me.ModbusRTUCkBx.TabIndex = 295
        Me.ModbusRTUCkBx.Text = "Enable and Use Serial Modbus RTU "
        Me.ModbusRTUCkBx.UseVisualStyleBackColor = True
        '
        'Comms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 603)
        Me.Controls.Add(Me.ModbusRTUCkBx)
        Me.Controls.Add(Me.CommsTitle)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.BaudRateCmboBx)
        Me.Controls.Add(Me.SerialTitleLbl)
        Me.Controls.Add(Me.PCComLbl)
        Me.Controls.Add(Me.PortCmboBx)
        Me.Controls.Add(Me.BaudRateLbl)
        Me.Controls.Add(Me.NetworkAddrBtn)
        Me.Controls.Add(Me.AddressLbl)
        Me.Controls.Add(Me.NetworkAddr)
        Me.Controls.Add(Me.FactoryIPlbl)
        Me.Controls.Add(Me.IPaddressBtn)
        Me.Controls.Add(Me.IPAddrLabel)
        Me.Controls.Add(Me.IPLabel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Comms"
        Me.Text = "Communication Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FactoryIPlbl As Windows.Forms.Label
    Friend WithEvents IPaddressBtn As Windows.Forms.Button
    Friend WithEvents IPAddrLabel As Windows.Forms.Label
    Friend WithEvents IPLabel As Windows.Forms.Label
    Friend WithEvents BaudRateCmboBx As Windows.Forms.ComboBox
    Friend WithEvents SerialTitleLbl As Windows.Forms.Label
    Friend WithEvents PCComLbl As Windows.Forms.Label
    Friend WithEvents PortCmboBx As Windows.Forms.ComboBox
    Friend WithEvents BaudRateLbl As Windows.Forms.Label
    Friend WithEvents NetworkAddrBtn As Windows.Forms.Button
    Friend WithEvents AddressLbl As Windows.Forms.Label
    Friend WithEvents NetworkAddr As Windows.Forms.Label
    Friend WithEvents ExitButton As Windows.Forms.Button
    Friend WithEvents CommsTitle As Windows.Forms.Label
    Friend WithEvents ModbusRTUCkBx As Windows.Forms.CheckBox
End Class
