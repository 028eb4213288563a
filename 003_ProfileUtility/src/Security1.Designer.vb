Partial Class Security1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Security1))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms 1-4 ")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms 5-8 ")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Limit 1-2 ")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Software Alarms ")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Open Loop Detect Alarms ")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms ", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Static Setpoint   ")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View Profiles  ")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit Profiles  ")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Profiles  ", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9})
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Graph Setup   ")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tuning  ")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("PID Sets ")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remote Control    ")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Setup Data Logging   ")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View Data Log  ")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data Logging    ", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Analog Inputs    ")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Batch User Input ")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Map Product ID to Profile Setup  ")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Batch Setup ")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Batch Information    ", New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Archive Graph    ")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("View Report ")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configure Report ")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tolerance Monitoring ")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("QA Reports  ", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25, TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remote Database    ")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add Soak Timer ")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Soak Timer Setup ")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Soak Timer  ", New System.Windows.Forms.TreeNode() {TreeNode29, TreeNode30})
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Diagnostics  ")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fast Graph  ")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File  ")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New F4T Online  ")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New Legacy F4 Online   ")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New PM Controller Online   ")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Communications ")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sensor Setup ")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit Selected F4T/F4 or PM Configuration   ", New System.Windows.Forms.TreeNode() {TreeNode38, TreeNode39})
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add New D4T Online  ")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Edit D4T Configuration  ")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Email Notifications  ")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remove Selected F4T/F4 or PM From Network   ")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Add Controller     ", New System.Windows.Forms.TreeNode() {TreeNode35, TreeNode36, TreeNode37, TreeNode40, TreeNode41, TreeNode42, TreeNode43, TreeNode44})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Historical Trend   ")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Security  ")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Off-Line Profile Editor      ")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Web Server  ")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Quality Control   ")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remote PC  ")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.AddUser = New System.Windows.Forms.TabPage()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.RoleGpBx = New System.Windows.Forms.GroupBox()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ConfirmPWTxBx = New System.Windows.Forms.TextBox()
        Me.FullNameTxBx = New System.Windows.Forms.TextBox()
        Me.FullNameLbl = New System.Windows.Forms.Label()
        Me.PinLbl = New System.Windows.Forms.Label()
        Me.PinTxBx = New System.Windows.Forms.TextBox()
        Me.UserRoleLbl = New System.Windows.Forms.Label()
        Me.RoleCmboBx = New System.Windows.Forms.ComboBox()
        Me.PWLbl = New System.Windows.Forms.Label()
        Me.PWTxBx = New System.Windows.Forms.TextBox()
        Me.UserNameTxBx = New System.Windows.Forms.TextBox()
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.SubmitBtn = New System.Windows.Forms.Button()
        Me.MenusPage = New System.Windows.Forms.TabPage()
        Me.ProfileControlLbl = New System.Windows.Forms.Label()
        Me.MainCkBx = New System.Windows.Forms.CheckBox()
        Me.MainLbl = New System.Windows.Forms.Label()
        Me.DetailTreeVw = New System.Windows.Forms.TreeView()
        Me.NetworkLbl = New System.Windows.Forms.Label()
        Me.NetworkTreeVw = New System.Windows.Forms.TreeView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TypeListBx = New System.Windows.Forms.ListBox()
        Me.SaveBtn = New System.Windows.Forms.Button()
        Me.SecureTab = New System.Windows.Forms.TabControl()
        Me.EditUser = New System.Windows.Forms.TabPage()
        Me.ResetPWBtn = New System.Windows.Forms.Button()
        Me.UsersDataGridView = New System.Windows.Forms.DataGridView()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Role = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SystemGpBx = New System.Windows.Forms.GroupBox()
        Me.HideMenuCkBx = New System.Windows.Forms.CheckBox()
        Me.AutoLoginCmbBx = New System.Windows.Forms.ComboBox()
        Me.AutoRoleLbl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ReAuthenticationCkBx = New System.Windows.Forms.CheckBox()
        Me.AuditCommentCkBx = New System.Windows.Forms.CheckBox()
        Me.AuditEnableCkBx = New System.Windows.Forms.CheckBox()
        Me.LockOutMinuteLbl = New System.Windows.Forms.Label()
        Me.LockOutTimeTxBx = New System.Windows.Forms.TextBox()
        Me.LockOutTimeLbl = New System.Windows.Forms.Label()
        Me.DigitalSigCkBx = New System.Windows.Forms.CheckBox()
        Me.ExpDaysTxBx = New System.Windows.Forms.TextBox()
        Me.PinEnableCkBx = New System.Windows.Forms.CheckBox()
        Me.PWExpireCxBx = New System.Windows.Forms.CheckBox()
        Me.AutoLogoutTimeTxBx = New System.Windows.Forms.TextBox()
        Me.PWTimeoutLbl = New System.Windows.Forms.Label()
        Me.DaysLbl = New System.Windows.Forms.Label()
        Me.AutoLogoutCkBx = New System.Windows.Forms.CheckBox()
        Me.AddUser.SuspendLayout()
        Me.RoleGpBx.SuspendLayout()
        Me.MenusPage.SuspendLayout()
        Me.SecureTab.SuspendLayout()
        Me.EditUser.SuspendLayout()
        CType(Me.UsersDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.SystemGpBx.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReturnBtn
        '
        Me.ReturnBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.ForeColor = System.Drawing.Color.Black
        Me.ReturnBtn.Location = New System.Drawing.Point(280, 642)
        Me.ReturnBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 291
        Me.ReturnBtn.Text = "Return and Save"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'AddUser
        '
        Me.AddUser.AllowDrop = True
        Me.AddUser.Controls.Add(Me.PasswordLbl)
        Me.AddUser.Controls.Add(Me.RoleGpBx)
        Me.AddUser.Location = New System.Drawing.Point(4, 25)
        Me.AddUser.Margin = New System.Windows.Forms.Padding(2)
        Me.AddUser.Name = "AddUser"
        Me.AddUser.Padding = New System.Windows.Forms.Padding(2)
        Me.AddUser.Size = New System.Drawing.Size(802, 588)
        Me.AddUser.TabIndex = 2
        Me.AddUser.Text = "Add User"
        Me.AddUser.UseVisualStyleBackColor = True
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.BackColor = System.Drawing.SystemColors.Info
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.ForeColor = System.Drawing.Color.Navy
        Me.PasswordLbl.Location = New System.Drawing.Point(63, 17)
        Me.PasswordLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(443, 32)
        Me.PasswordLbl.TabIndex = 19
        Me.PasswordLbl.Text = "Note: Please enter a unique username.  Duplicate usernames are not deleted, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "they are retired and are st" &
    "ill in the database."
        '
        'RoleGpBx
        '
        Me.RoleGpBx.Controls.Add(Me.ShowPWBtn)
        Me.RoleGpBx.Controls.Add(Me.Label3)
        Me.RoleGpBx.Controls.Add(Me.ConfirmPWTxBx)
        Me.RoleGpBx.Controls.Add(Me.FullNameTxBx)
        Me.RoleGpBx.Controls.Add(Me.FullNameLbl)
        Me.RoleGpBx.Controls.Add(Me.PinLbl)
        Me.RoleGpBx.Controls.Add(Me.PinTxBx)
        Me.RoleGpBx.Controls.Add(Me.UserRoleLbl)
        Me.RoleGpBx.Controls.Add(Me.RoleCmboBx)
        Me.RoleGpBx.Controls.Add(Me.PWLbl)
        Me.RoleGpBx.Controls.Add(Me.PWTxBx)
        Me.RoleGpBx.Controls.Add(Me.UserNameTxBx)
        Me.RoleGpBx.Controls.Add(Me.UserNameLbl)
        Me.RoleGpBx.Controls.Add(Me.SubmitBtn)
        Me.RoleGpBx.Location = New System.Drawing.Point(125, 67)
        Me.RoleGpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RoleGpBx.Name = "RoleGpBx"
        Me.RoleGpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.RoleGpBx.Size = New System.Drawing.Size(400, 462)
        Me.RoleGpBx.TabIndex = 18
        Me.RoleGpBx.TabStop = False
        Me.RoleGpBx.Text = "Add New User"
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.BackColor = System.Drawing.Color.Transparent
        Me.ShowPWBtn.Image = CType(resources.GetObject("ShowPWBtn.Image"), System.Drawing.Image)
        Me.ShowPWBtn.Location = New System.Drawing.Point(306, 155)
        Me.ShowPWBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(68, 84)
        Me.ShowPWBtn.TabIndex = 14
        Me.ShowPWBtn.Text = "Show"
        Me.ShowPWBtn.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(31, 198)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 52)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Confirm " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Password:"
        '
        'ConfirmPWTxBx
        '
        Me.ConfirmPWTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfirmPWTxBx.Location = New System.Drawing.Point(142, 217)
        Me.ConfirmPWTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ConfirmPWTxBx.MaxLength = 12
        Me.ConfirmPWTxBx.Name = "ConfirmPWTxBx"
        Me.ConfirmPWTxBx.Size = New System.Drawing.Size(140, 33)
        Me.ConfirmPWTxBx.TabIndex = 3
        Me.ConfirmPWTxBx.Text = "Password"
        Me.ConfirmPWTxBx.UseSystemPasswordChar = True
        '
        'FullNameTxBx
        '
        Me.FullNameTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullNameTxBx.Location = New System.Drawing.Point(143, 20)
        Me.FullNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.FullNameTxBx.MaxLength = 20
        Me.FullNameTxBx.Name = "FullNameTxBx"
        Me.FullNameTxBx.Size = New System.Drawing.Size(231, 33)
        Me.FullNameTxBx.TabIndex = 0
        '
        'FullNameLbl
        '
        Me.FullNameLbl.AutoSize = True
        Me.FullNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullNameLbl.Location = New System.Drawing.Point(31, 23)
        Me.FullNameLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.FullNameLbl.Name = "FullNameLbl"
        Me.FullNameLbl.Size = New System.Drawing.Size(97, 26)
        Me.FullNameLbl.TabIndex = 10
        Me.FullNameLbl.Text = "Full Name:"
        '
        'PinLbl
        '
        Me.PinLbl.AutoSize = True
        Me.PinLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PinLbl.Location = New System.Drawing.Point(84, 348)
        Me.PinLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PinLbl.Name = "PinLbl"
        Me.PinLbl.Size = New System.Drawing.Size(45, 24)
        Me.PinLbl.TabIndex = 7
        Me.PinLbl.Text = "PIN:"
        '
        'PinTxBx
        '
        Me.PinTxBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PinTxBx.Location = New System.Drawing.Point(147, 346)
        Me.PinTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PinTxBx.MaxLength = 4
        Me.PinTxBx.Name = "PinTxBx"
        Me.PinTxBx.Size = New System.Drawing.Size(58, 29)
        Me.PinTxBx.TabIndex = 5
        '
        'UserRoleLbl
        '
        Me.UserRoleLbl.AutoSize = True
        Me.UserRoleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserRoleLbl.Location = New System.Drawing.Point(34, 292)
        Me.UserRoleLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UserRoleLbl.Name = "UserRoleLbl"
        Me.UserRoleLbl.Size = New System.Drawing.Size(94, 26)
        Me.UserRoleLbl.TabIndex = 5
        Me.UserRoleLbl.Text = "User Role:"
        '
        'RoleCmboBx
        '
        Me.RoleCmboBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RoleCmboBx.FormattingEnabled = True
        Me.RoleCmboBx.Items.AddRange(New Object() {"Operator", "Technician", "Supervisor"})
        Me.RoleCmboBx.Location = New System.Drawing.Point(147, 287)
        Me.RoleCmboBx.Margin = New System.Windows.Forms.Padding(2)
        Me.RoleCmboBx.Name = "RoleCmboBx"
        Me.RoleCmboBx.Size = New System.Drawing.Size(160, 34)
        Me.RoleCmboBx.TabIndex = 4
        '
        'PWLbl
        '
        Me.PWLbl.AutoSize = True
        Me.PWLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PWLbl.Location = New System.Drawing.Point(35, 155)
        Me.PWLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PWLbl.Name = "PWLbl"
        Me.PWLbl.Size = New System.Drawing.Size(95, 26)
        Me.PWLbl.TabIndex = 3
        Me.PWLbl.Text = "Password:"
        '
        'PWTxBx
        '
        Me.PWTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PWTxBx.Location = New System.Drawing.Point(142, 152)
        Me.PWTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PWTxBx.MaxLength = 12
        Me.PWTxBx.Name = "PWTxBx"
        Me.PWTxBx.Size = New System.Drawing.Size(140, 33)
        Me.PWTxBx.TabIndex = 2
        Me.PWTxBx.Text = "Password"
        Me.PWTxBx.UseSystemPasswordChar = True
        '
        'UserNameTxBx
        '
        Me.UserNameTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameTxBx.Location = New System.Drawing.Point(143, 72)
        Me.UserNameTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.UserNameTxBx.MaxLength = 15
        Me.UserNameTxBx.Name = "UserNameTxBx"
        Me.UserNameTxBx.Size = New System.Drawing.Size(176, 33)
        Me.UserNameTxBx.TabIndex = 1
        '
        'UserNameLbl
        '
        Me.UserNameLbl.AutoSize = True
        Me.UserNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLbl.Location = New System.Drawing.Point(3, 74)
        Me.UserNameLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(130, 26)
        Me.UserNameLbl.TabIndex = 1
        Me.UserNameLbl.Text = "User Name ID:"
        '
        'SubmitBtn
        '
        Me.SubmitBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SubmitBtn.Location = New System.Drawing.Point(245, 365)
        Me.SubmitBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.SubmitBtn.Name = "SubmitBtn"
        Me.SubmitBtn.Size = New System.Drawing.Size(110, 62)
        Me.SubmitBtn.TabIndex = 9
        Me.SubmitBtn.Text = "Add User"
        Me.SubmitBtn.UseVisualStyleBackColor = True
        '
        'Menus
        '
        Me.MenusPage.Controls.Add(Me.ProfileControlLbl)
        Me.MenusPage.Controls.Add(Me.MainCkBx)
        Me.MenusPage.Controls.Add(Me.MainLbl)
        Me.MenusPage.Controls.Add(Me.DetailTreeVw)
        Me.MenusPage.Controls.Add(Me.NetworkLbl)
        Me.MenusPage.Controls.Add(Me.NetworkTreeVw)
        Me.MenusPage.Controls.Add(Me.Label5)
        Me.MenusPage.Controls.Add(Me.TypeListBx)
        Me.MenusPage.Controls.Add(Me.SaveBtn)
        Me.MenusPage.Location = New System.Drawing.Point(4, 25)
        Me.MenusPage.Name = "Menus"
        Me.MenusPage.Padding = New System.Windows.Forms.Padding(3)
        Me.MenusPage.Size = New System.Drawing.Size(802, 588)
        Me.MenusPage.TabIndex = 0
        Me.MenusPage.Text = "User Access"
        Me.MenusPage.UseVisualStyleBackColor = True
        '
        'ProfileControlLbl
        '
        Me.ProfileControlLbl.AutoSize = True
        Me.ProfileControlLbl.BackColor = System.Drawing.SystemColors.Info
        Me.ProfileControlLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProfileControlLbl.ForeColor = System.Drawing.Color.Navy
        Me.ProfileControlLbl.Location = New System.Drawing.Point(434, 464)
        Me.ProfileControlLbl.Name = "ProfileControlLbl"
        Me.ProfileControlLbl.Size = New System.Drawing.Size(213, 96)
        Me.ProfileControlLbl.TabIndex = 292
        Me.ProfileControlLbl.Text = "Checking Profile Control Allows" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the selected User Type to be able" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to start, stop and load profil" &
    "es and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "change event outputs dynamically" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "if their permission is set to read" &
    " and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "write." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'MainCkBx
        '
        Me.MainCkBx.AutoSize = True
        Me.MainCkBx.Checked = True
        Me.MainCkBx.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MainCkBx.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainCkBx.Location = New System.Drawing.Point(437, 437)
        Me.MainCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.MainCkBx.Name = "MainCkBx"
        Me.MainCkBx.Size = New System.Drawing.Size(203, 24)
        Me.MainCkBx.TabIndex = 291
        Me.MainCkBx.Text = "Enable Profile Control"
        Me.MainCkBx.UseVisualStyleBackColor = True
        '
        'MainLbl
        '
        Me.MainLbl.AutoSize = True
        Me.MainLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainLbl.ForeColor = System.Drawing.Color.Navy
        Me.MainLbl.Location = New System.Drawing.Point(386, 22)
        Me.MainLbl.Name = "MainLbl"
        Me.MainLbl.Size = New System.Drawing.Size(313, 24)
        Me.MainLbl.TabIndex = 290
        Me.MainLbl.Text = "F4T/F4/PM Detail Screen Menus"
        '
        'DetailTreeVw
        '
        Me.DetailTreeVw.CheckBoxes = True
        Me.DetailTreeVw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailTreeVw.LabelEdit = True
        Me.DetailTreeVw.Location = New System.Drawing.Point(390, 53)
        Me.DetailTreeVw.Name = "DetailTreeVw"
        TreeNode1.Checked = True
        TreeNode1.Name = "Alarms14"
        TreeNode1.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode1.Text = "Alarms 1-4 "
        TreeNode2.Checked = True
        TreeNode2.Name = "Alarms58"
        TreeNode2.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode2.Text = "Alarms 5-8 "
        TreeNode3.Checked = True
        TreeNode3.Name = "Limit1"
        TreeNode3.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode3.Text = "Limit 1-2 "
        TreeNode4.Checked = True
        TreeNode4.Name = "SoftwareAlarms"
        TreeNode4.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode4.Text = "Software Alarms "
        TreeNode5.Checked = True
        TreeNode5.Name = "OpenLoop"
        TreeNode5.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode5.Text = "Open Loop Detect Alarms "
        TreeNode6.Checked = True
        TreeNode6.Name = "Alarms"
        TreeNode6.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode6.Text = "Alarms "
        TreeNode7.Name = "Control"
        TreeNode7.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode7.Text = "Static Setpoint   "
        TreeNode8.Name = "ViewProfile"
        TreeNode8.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode8.Text = "View Profiles  "
        TreeNode9.Name = "EditProfile"
        TreeNode9.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode9.Text = "Edit Profiles  "
        TreeNode10.Name = "Profile"
        TreeNode10.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode10.Text = "Profiles  "
        TreeNode11.Name = "Graph"
        TreeNode11.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode11.Text = "Graph Setup   "
        TreeNode12.Name = "Tuning"
        TreeNode12.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode12.Text = "Tuning  "
        TreeNode13.Checked = True
        TreeNode13.Name = "PidSets"
        TreeNode13.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode13.Text = "PID Sets "
        TreeNode14.Name = "RemoteControl"
        TreeNode14.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode14.Text = "Remote Control    "
        TreeNode15.Name = "DataSetup"
        TreeNode15.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode15.Text = "Setup Data Logging   "
        TreeNode16.Name = "ViewData"
        TreeNode16.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode16.Text = "View Data Log  "
        TreeNode17.Name = "DataLog"
        TreeNode17.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode17.Text = "Data Logging    "
        TreeNode18.Name = "Analog"
        TreeNode18.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode18.Text = "Analog Inputs    "
        TreeNode19.Checked = True
        TreeNode19.Name = "BatchInput"
        TreeNode19.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode19.Text = "Batch User Input "
        TreeNode20.Checked = True
        TreeNode20.Name = "BatchMap"
        TreeNode20.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode20.Text = "Map Product ID to Profile Setup  "
        TreeNode21.Checked = True
        TreeNode21.Name = "BatchSetup"
        TreeNode21.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode21.Text = "Batch Setup "
        TreeNode22.Name = "Batch"
        TreeNode22.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode22.Text = "Batch Information    "
        TreeNode23.Name = "SaveGraph"
        TreeNode23.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode23.Text = "Archive Graph    "
        TreeNode24.Checked = True
        TreeNode24.Name = "ViewReport"
        TreeNode24.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode24.Text = "View Report "
        TreeNode25.Checked = True
        TreeNode25.Name = "ConfigReport"
        TreeNode25.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode25.Text = "Configure Report "
        TreeNode26.Checked = True
        TreeNode26.Name = "Tolerance"
        TreeNode26.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode26.Text = "Tolerance Monitoring "
        TreeNode27.Checked = True
        TreeNode27.Name = "Report"
        TreeNode27.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode27.Text = "QA Reports  "
        TreeNode28.Name = "Database"
        TreeNode28.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode28.Text = "Remote Database    "
        TreeNode29.Name = "SoakAdd"
        TreeNode29.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode29.Text = "Add Soak Timer "
        TreeNode30.Name = "SoakSet"
        TreeNode30.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode30.Text = "Soak Timer Setup "
        TreeNode31.Name = "SoakTimer "
        TreeNode31.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode31.Text = "Soak Timer  "
        TreeNode32.Name = "Diag"
        TreeNode32.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode32.Text = "Diagnostics  "
        TreeNode33.Name = "Fast"
        TreeNode33.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode33.Text = "Fast Graph  "
        Me.DetailTreeVw.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode17, TreeNode18, TreeNode22, TreeNode23, TreeNode27, TreeNode28, TreeNode31, TreeNode32, TreeNode33})
        Me.DetailTreeVw.Size = New System.Drawing.Size(396, 348)
        Me.DetailTreeVw.TabIndex = 289
        '
        'NetworkLbl
        '
        Me.NetworkLbl.AutoSize = True
        Me.NetworkLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkLbl.ForeColor = System.Drawing.Color.Navy
        Me.NetworkLbl.Location = New System.Drawing.Point(3, 22)
        Me.NetworkLbl.Name = "NetworkLbl"
        Me.NetworkLbl.Size = New System.Drawing.Size(228, 24)
        Me.NetworkLbl.TabIndex = 288
        Me.NetworkLbl.Text = "Network Screen Menus"
        '
        'NetworkTreeVw
        '
        Me.NetworkTreeVw.BackColor = System.Drawing.SystemColors.Window
        Me.NetworkTreeVw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetworkTreeVw.CheckBoxes = True
        Me.NetworkTreeVw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NetworkTreeVw.LabelEdit = True
        Me.NetworkTreeVw.Location = New System.Drawing.Point(6, 53)
        Me.NetworkTreeVw.Name = "NetworkTreeVw"
        TreeNode34.Name = "File"
        TreeNode34.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode34.Text = "File  "
        TreeNode35.Name = "NewF4T"
        TreeNode35.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode35.Text = "Add New F4T Online  "
        TreeNode36.Name = "NewF4"
        TreeNode36.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode36.Text = "Add New Legacy F4 Online   "
        TreeNode37.Name = "NewPM"
        TreeNode37.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode37.Text = "Add New PM Controller Online   "
        TreeNode38.Checked = True
        TreeNode38.Name = "Comms3"
        TreeNode38.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode38.Text = "Communications "
        TreeNode39.Checked = True
        TreeNode39.Name = "Sensor3"
        TreeNode39.NodeFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode39.Text = "Sensor Setup "
        TreeNode40.Name = "EditF4T"
        TreeNode40.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode40.Text = "Edit Selected F4T/F4 or PM Configuration   "
        TreeNode40.ToolTipText = "Edit Selected F4T/F4 or PM Configuration "
        TreeNode41.Name = "AddD4T"
        TreeNode41.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode41.Text = "Add New D4T Online  "
        TreeNode42.Name = "EditD4T"
        TreeNode42.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode42.Text = "Edit D4T Configuration  "
        TreeNode43.Name = "Email"
        TreeNode43.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode43.Text = "Email Notifications  "
        TreeNode44.BackColor = System.Drawing.Color.Transparent
        TreeNode44.Name = "RemoveF4"
        TreeNode44.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode44.Text = "Remove Selected F4T/F4 or PM From Network   "
        TreeNode45.BackColor = System.Drawing.Color.Transparent
        TreeNode45.Checked = True
        TreeNode45.Name = "Settings"
        TreeNode45.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode45.Text = "Add Controller     "
        TreeNode46.Name = "Historical"
        TreeNode46.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode46.Text = "Historical Trend   "
        TreeNode47.Name = "Security"
        TreeNode47.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode47.Text = "Security  "
        TreeNode48.BackColor = System.Drawing.Color.Transparent
        TreeNode48.Name = "OfflineProfile"
        TreeNode48.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode48.Text = "Off-Line Profile Editor      "
        TreeNode49.Name = "WebServer"
        TreeNode49.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode49.Text = "Web Server  "
        TreeNode50.Name = "Quality"
        TreeNode50.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode50.Text = "Quality Control   "
        TreeNode51.Name = "RemotePC"
        TreeNode51.NodeFont = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TreeNode51.Text = "Remote PC  "
        Me.NetworkTreeVw.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode34, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50, TreeNode51})
        Me.NetworkTreeVw.Size = New System.Drawing.Size(367, 348)
        Me.NetworkTreeVw.TabIndex = 287
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(107, 404)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 24)
        Me.Label5.TabIndex = 286
        Me.Label5.Text = "User Type:"
        '
        'TypeListBx
        '
        Me.TypeListBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TypeListBx.FormattingEnabled = True
        Me.TypeListBx.ItemHeight = 26
        Me.TypeListBx.Items.AddRange(New Object() {"Operator", "Technician", "Supervisor"})
        Me.TypeListBx.Location = New System.Drawing.Point(111, 438)
        Me.TypeListBx.Name = "TypeListBx"
        Me.TypeListBx.Size = New System.Drawing.Size(125, 134)
        Me.TypeListBx.TabIndex = 285
        '
        'SaveBtn
        '
        Me.SaveBtn.BackColor = System.Drawing.Color.Gainsboro
        Me.SaveBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaveBtn.ForeColor = System.Drawing.Color.Black
        Me.SaveBtn.Location = New System.Drawing.Point(251, 479)
        Me.SaveBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.SaveBtn.Name = "SaveBtn"
        Me.SaveBtn.Size = New System.Drawing.Size(122, 66)
        Me.SaveBtn.TabIndex = 284
        Me.SaveBtn.Text = "Save User" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Menu Settings"
        Me.SaveBtn.UseVisualStyleBackColor = True
        '
        'SecureTab
        '
        Me.SecureTab.Controls.Add(Me.MenusPage)
        Me.SecureTab.Controls.Add(Me.AddUser)
        Me.SecureTab.Controls.Add(Me.EditUser)
        Me.SecureTab.Controls.Add(Me.TabPage1)
        Me.SecureTab.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecureTab.Location = New System.Drawing.Point(10, 13)
        Me.SecureTab.Name = "SecureTab"
        Me.SecureTab.SelectedIndex = 0
        Me.SecureTab.Size = New System.Drawing.Size(810, 617)
        Me.SecureTab.TabIndex = 0
        '
        'EditUser
        '
        Me.EditUser.Controls.Add(Me.ResetPWBtn)
        Me.EditUser.Controls.Add(Me.UsersDataGridView)
        Me.EditUser.Location = New System.Drawing.Point(4, 25)
        Me.EditUser.Margin = New System.Windows.Forms.Padding(2)
        Me.EditUser.Name = "EditUser"
        Me.EditUser.Padding = New System.Windows.Forms.Padding(2)
        Me.EditUser.Size = New System.Drawing.Size(802, 588)
        Me.EditUser.TabIndex = 3
        Me.EditUser.Text = "Edit User Roles"
        Me.EditUser.UseVisualStyleBackColor = True
        '
        'ResetPWBtn
        '
        Me.ResetPWBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetPWBtn.Location = New System.Drawing.Point(5, 22)
        Me.ResetPWBtn.Name = "ResetPWBtn"
        Me.ResetPWBtn.Size = New System.Drawing.Size(98, 87)
        Me.ResetPWBtn.TabIndex = 1
        Me.ResetPWBtn.Text = "Edit Selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "User's Permissions"
        Me.ResetPWBtn.UseVisualStyleBackColor = True
        '
        'UsersDataGridView
        '
        Me.UsersDataGridView.AllowUserToAddRows = False
        Me.UsersDataGridView.AllowUserToDeleteRows = False
        Me.UsersDataGridView.AllowUserToResizeColumns = False
        Me.UsersDataGridView.AllowUserToResizeRows = False
        Me.UsersDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.UsersDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.FullName, Me.UserName, Me.Role})
        Me.UsersDataGridView.Location = New System.Drawing.Point(108, 22)
        Me.UsersDataGridView.Margin = New System.Windows.Forms.Padding(2)
        Me.UsersDataGridView.Name = "UsersDataGridView"
        Me.UsersDataGridView.RowHeadersVisible = False
        Me.UsersDataGridView.RowHeadersWidth = 51
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsersDataGridView.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.UsersDataGridView.RowTemplate.Height = 24
        Me.UsersDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.UsersDataGridView.Size = New System.Drawing.Size(690, 546)
        Me.UsersDataGridView.TabIndex = 0
        '
        'FullName
        '
        Me.FullName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FullName.DefaultCellStyle = DataGridViewCellStyle2
        Me.FullName.FillWeight = 109.893!
        Me.FullName.HeaderText = "User"
        Me.FullName.MinimumWidth = 6
        Me.FullName.Name = "FullName"
        '
        'UserName
        '
        Me.UserName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserName.DefaultCellStyle = DataGridViewCellStyle3
        Me.UserName.FillWeight = 109.893!
        Me.UserName.HeaderText = "PW UserName"
        Me.UserName.MinimumWidth = 6
        Me.UserName.Name = "UserName"
        '
        'Role
        '
        Me.Role.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Role.DefaultCellStyle = DataGridViewCellStyle4
        Me.Role.FillWeight = 80.21391!
        Me.Role.HeaderText = "Role"
        Me.Role.MinimumWidth = 6
        Me.Role.Name = "Role"
        Me.Role.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.SystemGpBx)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(802, 588)
        Me.TabPage1.TabIndex = 4
        Me.TabPage1.Text = "System"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'SystemGpBx
        '
        Me.SystemGpBx.Controls.Add(Me.HideMenuCkBx)
        Me.SystemGpBx.Controls.Add(Me.AutoLoginCmbBx)
        Me.SystemGpBx.Controls.Add(Me.AutoRoleLbl)
        Me.SystemGpBx.Controls.Add(Me.Label4)
        Me.SystemGpBx.Controls.Add(Me.ReAuthenticationCkBx)
        Me.SystemGpBx.Controls.Add(Me.AuditCommentCkBx)
        Me.SystemGpBx.Controls.Add(Me.AuditEnableCkBx)
        Me.SystemGpBx.Controls.Add(Me.LockOutMinuteLbl)
        Me.SystemGpBx.Controls.Add(Me.LockOutTimeTxBx)
        Me.SystemGpBx.Controls.Add(Me.LockOutTimeLbl)
        Me.SystemGpBx.Controls.Add(Me.DigitalSigCkBx)
        Me.SystemGpBx.Controls.Add(Me.ExpDaysTxBx)
        Me.SystemGpBx.Controls.Add(Me.PinEnableCkBx)
        Me.SystemGpBx.Controls.Add(Me.PWExpireCxBx)
        Me.SystemGpBx.Controls.Add(Me.AutoLogoutTimeTxBx)
        Me.SystemGpBx.Controls.Add(Me.PWTimeoutLbl)
        Me.SystemGpBx.Controls.Add(Me.DaysLbl)
        Me.SystemGpBx.Controls.Add(Me.AutoLogoutCkBx)
        Me.SystemGpBx.Location = New System.Drawing.Point(35, 23)
        Me.SystemGpBx.Margin = New System.Windows.Forms.Padding(2)
        Me.SystemGpBx.Name = "SystemGpBx"
        Me.SystemGpBx.Padding = New System.Windows.Forms.Padding(2)
        Me.SystemGpBx.Size = New System.Drawing.Size(602, 537)
        Me.SystemGpBx.TabIndex = 20
        Me.SystemGpBx.TabStop = False
        Me.SystemGpBx.Text = "System Parameters"
        '
        'HideMenuCkBx
        '
        Me.HideMenuCkBx.AutoSize = True
        Me.HideMenuCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HideMenuCkBx.Location = New System.Drawing.Point(30, 459)
        Me.HideMenuCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.HideMenuCkBx.Name = "HideMenuCkBx"
        Me.HideMenuCkBx.Size = New System.Drawing.Size(353, 56)
        Me.HideMenuCkBx.TabIndex = 182
        Me.HideMenuCkBx.Text = "Hide Menus that are not enabled" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "for Operator and Technician User " &
    "Roles"
        Me.HideMenuCkBx.UseVisualStyleBackColor = True
        '
        'AutoLoginCmbBx
        '
        Me.AutoLoginCmbBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoLoginCmbBx.FormattingEnabled = True
        Me.AutoLoginCmbBx.Items.AddRange(New Object() {"None", "Operator", "Technician", "Supervisor"})
        Me.AutoLoginCmbBx.Location = New System.Drawing.Point(34, 402)
        Me.AutoLoginCmbBx.Name = "AutoLoginCmbBx"
        Me.AutoLoginCmbBx.Size = New System.Drawing.Size(120, 24)
        Me.AutoLoginCmbBx.TabIndex = 181
        '
        'AutoRoleLbl
        '
        Me.AutoRoleLbl.AutoSize = True
        Me.AutoRoleLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoRoleLbl.Location = New System.Drawing.Point(30, 337)
        Me.AutoRoleLbl.Name = "AutoRoleLbl"
        Me.AutoRoleLbl.Size = New System.Drawing.Size(215, 52)
        Me.AutoRoleLbl.TabIndex = 180
        Me.AutoRoleLbl.Text = "At Startup Automatically" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Login As Selected:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Info
        Me.Label4.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(332, 330)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(255, 112)
        Me.Label4.TabIndex = 178
        Me.Label4.Text = resources.GetString("Label4.Text")
        '
        'ReAuthenticationCkBx
        '
        Me.ReAuthenticationCkBx.AutoSize = True
        Me.ReAuthenticationCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReAuthenticationCkBx.Location = New System.Drawing.Point(335, 286)
        Me.ReAuthenticationCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ReAuthenticationCkBx.Name = "ReAuthenticationCkBx"
        Me.ReAuthenticationCkBx.Size = New System.Drawing.Size(241, 30)
        Me.ReAuthenticationCkBx.TabIndex = 177
        Me.ReAuthenticationCkBx.Text = "Enable Re-Authentication"
        Me.ReAuthenticationCkBx.UseVisualStyleBackColor = True
        '
        'AuditCommentCkBx
        '
        Me.AuditCommentCkBx.AutoSize = True
        Me.AuditCommentCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuditCommentCkBx.Location = New System.Drawing.Point(315, 225)
        Me.AuditCommentCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditCommentCkBx.Name = "AuditCommentCkBx"
        Me.AuditCommentCkBx.Size = New System.Drawing.Size(267, 30)
        Me.AuditCommentCkBx.TabIndex = 176
        Me.AuditCommentCkBx.Text = "Enable Audit Trail Comments"
        Me.AuditCommentCkBx.UseVisualStyleBackColor = True
        '
        'AuditEnableCkBx
        '
        Me.AuditEnableCkBx.AutoSize = True
        Me.AuditEnableCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuditEnableCkBx.Location = New System.Drawing.Point(335, 166)
        Me.AuditEnableCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AuditEnableCkBx.Name = "AuditEnableCkBx"
        Me.AuditEnableCkBx.Size = New System.Drawing.Size(170, 30)
        Me.AuditEnableCkBx.TabIndex = 175
        Me.AuditEnableCkBx.Text = "Enable Audit Trail"
        Me.AuditEnableCkBx.UseVisualStyleBackColor = True
        '
        'LockOutMinuteLbl
        '
        Me.LockOutMinuteLbl.AutoSize = True
        Me.LockOutMinuteLbl.Font = New System.Drawing.Font("Arial", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockOutMinuteLbl.Location = New System.Drawing.Point(353, 112)
        Me.LockOutMinuteLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LockOutMinuteLbl.Name = "LockOutMinuteLbl"
        Me.LockOutMinuteLbl.Size = New System.Drawing.Size(80, 22)
        Me.LockOutMinuteLbl.TabIndex = 21
        Me.LockOutMinuteLbl.Text = "Minutes:"
        '
        'LockOutTimeTxBx
        '
        Me.LockOutTimeTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockOutTimeTxBx.Location = New System.Drawing.Point(435, 108)
        Me.LockOutTimeTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.LockOutTimeTxBx.Name = "LockOutTimeTxBx"
        Me.LockOutTimeTxBx.Size = New System.Drawing.Size(76, 33)
        Me.LockOutTimeTxBx.TabIndex = 20
        Me.LockOutTimeTxBx.Text = "30"
        '
        'LockOutTimeLbl
        '
        Me.LockOutTimeLbl.AutoSize = True
        Me.LockOutTimeLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LockOutTimeLbl.Location = New System.Drawing.Point(331, 42)
        Me.LockOutTimeLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.LockOutTimeLbl.Name = "LockOutTimeLbl"
        Me.LockOutTimeLbl.Size = New System.Drawing.Size(231, 52)
        Me.LockOutTimeLbl.TabIndex = 19
        Me.LockOutTimeLbl.Text = "Invalid Password Attempts" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(3 Trys) Lockout Time:"
        '
        'DigitalSigCkBx
        '
        Me.DigitalSigCkBx.AutoSize = True
        Me.DigitalSigCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DigitalSigCkBx.Location = New System.Drawing.Point(30, 282)
        Me.DigitalSigCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.DigitalSigCkBx.Name = "DigitalSigCkBx"
        Me.DigitalSigCkBx.Size = New System.Drawing.Size(235, 30)
        Me.DigitalSigCkBx.TabIndex = 18
        Me.DigitalSigCkBx.Text = "Enable Digital Signatures"
        Me.DigitalSigCkBx.UseVisualStyleBackColor = True
        '
        'ExpDaysTxBx
        '
        Me.ExpDaysTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpDaysTxBx.Location = New System.Drawing.Point(157, 123)
        Me.ExpDaysTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.ExpDaysTxBx.MaxLength = 4
        Me.ExpDaysTxBx.Name = "ExpDaysTxBx"
        Me.ExpDaysTxBx.Size = New System.Drawing.Size(42, 33)
        Me.ExpDaysTxBx.TabIndex = 17
        '
        'PinEnableCkBx
        '
        Me.PinEnableCkBx.AutoSize = True
        Me.PinEnableCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PinEnableCkBx.Location = New System.Drawing.Point(30, 40)
        Me.PinEnableCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PinEnableCkBx.Name = "PinEnableCkBx"
        Me.PinEnableCkBx.Size = New System.Drawing.Size(247, 30)
        Me.PinEnableCkBx.TabIndex = 13
        Me.PinEnableCkBx.Text = "Enable PIN Authentication"
        Me.PinEnableCkBx.UseVisualStyleBackColor = True
        '
        'PWExpireCxBx
        '
        Me.PWExpireCxBx.AutoSize = True
        Me.PWExpireCxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PWExpireCxBx.Location = New System.Drawing.Point(30, 90)
        Me.PWExpireCxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.PWExpireCxBx.Name = "PWExpireCxBx"
        Me.PWExpireCxBx.Size = New System.Drawing.Size(254, 30)
        Me.PWExpireCxBx.TabIndex = 10
        Me.PWExpireCxBx.Text = "Enable Password Expiration"
        Me.PWExpireCxBx.UseVisualStyleBackColor = True
        '
        'AutoLogoutTimeTxBx
        '
        Me.AutoLogoutTimeTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoLogoutTimeTxBx.Location = New System.Drawing.Point(171, 222)
        Me.AutoLogoutTimeTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AutoLogoutTimeTxBx.MaxLength = 4
        Me.AutoLogoutTimeTxBx.Name = "AutoLogoutTimeTxBx"
        Me.AutoLogoutTimeTxBx.Size = New System.Drawing.Size(44, 33)
        Me.AutoLogoutTimeTxBx.TabIndex = 15
        '
        'PWTimeoutLbl
        '
        Me.PWTimeoutLbl.AutoSize = True
        Me.PWTimeoutLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PWTimeoutLbl.Location = New System.Drawing.Point(89, 224)
        Me.PWTimeoutLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.PWTimeoutLbl.Name = "PWTimeoutLbl"
        Me.PWTimeoutLbl.Size = New System.Drawing.Size(85, 26)
        Me.PWTimeoutLbl.TabIndex = 16
        Me.PWTimeoutLbl.Text = "Minutes:"
        '
        'DaysLbl
        '
        Me.DaysLbl.AutoSize = True
        Me.DaysLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DaysLbl.Location = New System.Drawing.Point(96, 127)
        Me.DaysLbl.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.DaysLbl.Name = "DaysLbl"
        Me.DaysLbl.Size = New System.Drawing.Size(57, 26)
        Me.DaysLbl.TabIndex = 11
        Me.DaysLbl.Text = "Days:"
        '
        'AutoLogoutCkBx
        '
        Me.AutoLogoutCkBx.AutoSize = True
        Me.AutoLogoutCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoLogoutCkBx.Location = New System.Drawing.Point(30, 182)
        Me.AutoLogoutCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.AutoLogoutCkBx.Name = "AutoLogoutCkBx"
        Me.AutoLogoutCkBx.Size = New System.Drawing.Size(194, 30)
        Me.AutoLogoutCkBx.TabIndex = 14
        Me.AutoLogoutCkBx.Text = "Enable Auto Logout"
        Me.AutoLogoutCkBx.UseVisualStyleBackColor = True
        '
        'Security1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(832, 718)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.SecureTab)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Security1"
        Me.Text = "Security"
        Me.AddUser.ResumeLayout(False)
        Me.AddUser.PerformLayout()
        Me.RoleGpBx.ResumeLayout(False)
        Me.RoleGpBx.PerformLayout()
        Me.MenusPage.ResumeLayout(False)
        Me.MenusPage.PerformLayout()
        Me.SecureTab.ResumeLayout(False)
        Me.EditUser.ResumeLayout(False)
        CType(Me.UsersDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.SystemGpBx.ResumeLayout(False)
        Me.SystemGpBx.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
