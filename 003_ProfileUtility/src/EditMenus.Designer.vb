<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditMenus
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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms 1-4")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms 5-8")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Limit 1")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Software Alarms")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarm/Limit", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Static Setpoint")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Profiles")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Graph Setup ")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tuning ")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Setup Data Logging")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View Data Log")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Decrypt Data Log")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Logging ", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12})
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Setup Database ")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Profile Run Information ")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New F4T Online")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New Legacy F4 Online")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Communications")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sensor Setup")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit Selected F4T or F4 Configuration", New System.Windows.Forms.TreeNode() {TreeNode18, TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New PM Online ")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Email Notifications")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cellular Notifications")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remove Selected F4T or F4 From Network")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add RMS/ADAM 4118")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit RMS/ADAM 4118 Configuration")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remove RMS/ADAM 4118")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Settings", New System.Windows.Forms.TreeNode() {TreeNode16, TreeNode17, TreeNode20, TreeNode21, TreeNode22, TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27})
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Historical Trend")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Security")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scanner Setup")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitor Values ")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Web Server ")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditMenus))
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DetailTreeVw = New System.Windows.Forms.TreeView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NetworkTreeVw = New System.Windows.Forms.TreeView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(274, 444)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(388, 48)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "* Menus that are not Checked/Enabled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "will be invisible to the User an" &
    "d not displayed!"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(349, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(251, 24)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "F4T/F4 Detail Screen Menus"
        '
        'DetailTreeVw
        '
        Me.DetailTreeVw.CheckBoxes = True
        Me.DetailTreeVw.Location = New System.Drawing.Point(353, 38)
        Me.DetailTreeVw.Name = "DetailTreeVw"
        TreeNode1.Checked = True
        TreeNode1.Name = "Alarms14"
        TreeNode1.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Text = "Alarms 1-4"
        TreeNode2.Checked = True
        TreeNode2.Name = "Alarms58"
        TreeNode2.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Text = "Alarms 5-8"
        TreeNode3.Checked = True
        TreeNode3.Name = "Limit1"
        TreeNode3.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode3.Text = "Limit 1"
        TreeNode4.Checked = True
        TreeNode4.Name = "SoftwareAlarms"
        TreeNode4.Text = "Software Alarms"
        TreeNode5.Checked = True
        TreeNode5.Name = "Alarms"
        TreeNode5.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode5.Text = "Alarm/Limit"
        TreeNode6.Checked = True
        TreeNode6.Name = "Control"
        TreeNode6.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode6.Text = "Static Setpoint"
        TreeNode7.Checked = True
        TreeNode7.Name = "Profile"
        TreeNode7.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode7.Text = "Profiles"
        TreeNode8.Checked = True
        TreeNode8.Name = "Graph"
        TreeNode8.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode8.Text = "Graph Setup "
        TreeNode9.Checked = True
        TreeNode9.Name = "Tuning"
        TreeNode9.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode9.Text = "Tuning "
        TreeNode10.Checked = True
        TreeNode10.Name = "DataSetup"
        TreeNode10.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode10.Text = "Setup Data Logging"
        TreeNode11.Checked = True
        TreeNode11.Name = "ViewData"
        TreeNode11.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode11.Text = "View Data Log"
        TreeNode12.Checked = True
        TreeNode12.Name = "Decrypt"
        TreeNode12.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode12.Text = "Decrypt Data Log"
        TreeNode13.Checked = True
        TreeNode13.Name = "DataLog"
        TreeNode13.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode13.Text = "Data Logging "
        TreeNode14.Checked = True
        TreeNode14.Name = "Database"
        TreeNode14.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode14.Text = "Setup Database "
        TreeNode15.Checked = True
        TreeNode15.Name = "Batch"
        TreeNode15.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode15.Text = "Profile Run Information "
        Me.DetailTreeVw.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode13, TreeNode14, TreeNode15})
        Me.DetailTreeVw.Size = New System.Drawing.Size(281, 358)
        Me.DetailTreeVw.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(63, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(208, 24)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Network Screen Menus"
        '
        'NetworkTreeVw
        '
        Me.NetworkTreeVw.CheckBoxes = True
        Me.NetworkTreeVw.Location = New System.Drawing.Point(21, 38)
        Me.NetworkTreeVw.Name = "NetworkTreeVw"
        TreeNode16.Checked = True
        TreeNode16.Name = "NewF4T"
        TreeNode16.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode16.Text = "Add New F4T Online"
        TreeNode17.Checked = True
        TreeNode17.Name = "NewF4"
        TreeNode17.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode17.Text = "Add New Legacy F4 Online"
        TreeNode18.Checked = True
        TreeNode18.Name = "Comms3"
        TreeNode18.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode18.Text = "Communications"
        TreeNode19.Checked = True
        TreeNode19.Name = "Sensor3"
        TreeNode19.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode19.Text = "Sensor Setup"
        TreeNode20.Checked = True
        TreeNode20.Name = "EditSelectedF4"
        TreeNode20.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode20.Text = "Edit Selected F4T or F4 Configuration"
        TreeNode21.Checked = True
        TreeNode21.Name = "NewPM"
        TreeNode21.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode21.Text = "Add New PM Online "
        TreeNode22.Checked = True
        TreeNode22.Name = "Email"
        TreeNode22.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode22.Text = "Email Notifications"
        TreeNode23.Checked = True
        TreeNode23.Name = "Cellular"
        TreeNode23.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode23.Text = "Cellular Notifications"
        TreeNode24.Checked = True
        TreeNode24.Name = "RemoveF4"
        TreeNode24.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode24.Text = "Remove Selected F4T or F4 From Network"
        TreeNode25.Checked = True
        TreeNode25.Name = "AddRMS"
        TreeNode25.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode25.Text = "Add RMS/ADAM 4118"
        TreeNode26.Checked = True
        TreeNode26.Name = "EditRMS"
        TreeNode26.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode26.Text = "Edit RMS/ADAM 4118 Configuration"
        TreeNode27.Checked = True
        TreeNode27.Name = "RemoveRMS"
        TreeNode27.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode27.Text = "Remove RMS/ADAM 4118"
        TreeNode28.Checked = True
        TreeNode28.Name = "Settings"
        TreeNode28.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode28.Text = "Settings"
        TreeNode29.Checked = True
        TreeNode29.Name = "Historical"
        TreeNode29.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode29.Text = "Historical Trend"
        TreeNode30.Checked = True
        TreeNode30.Name = "Security"
        TreeNode30.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode30.Text = "Security"
        TreeNode31.Checked = True
        TreeNode31.Name = "Scanner"
        TreeNode31.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode31.Text = "Scanner Setup"
        TreeNode32.Checked = True
        TreeNode32.Name = "MonitorValues "
        TreeNode32.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode32.Text = "Monitor Values "
        TreeNode33.Checked = True
        TreeNode33.Name = "WebServer"
        TreeNode33.NodeFont = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode33.Text = "Web Server "
        Me.NetworkTreeVw.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode28, TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33})
        Me.NetworkTreeVw.Size = New System.Drawing.Size(299, 358)
        Me.NetworkTreeVw.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(327, 420)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(307, 24)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Enable or Disable Menus to Display"
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.Gainsboro
        Me.ExitButton.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.Color.Black
        Me.ExitButton.Location = New System.Drawing.Point(278, 508)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(2)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(122, 57)
        Me.ExitButton.TabIndex = 232
        Me.ExitButton.Text = "Save And Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'EditMenus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(678, 574)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DetailTreeVw)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NetworkTreeVw)
        Me.Controls.Add(Me.Label4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EditMenus"
        Me.Text = "EditMenus"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DetailTreeVw As TreeView
    Friend WithEvents Label5 As Label
    Friend WithEvents NetworkTreeVw As TreeView
    Friend WithEvents Label4 As Label
    Friend WithEvents ExitButton As Button
End Class
