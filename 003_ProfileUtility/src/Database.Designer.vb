<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Database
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Database))
        Me.LoginBtn = New System.Windows.Forms.Button()
        Me.SQLDataDGV = New System.Windows.Forms.DataGridView()
        Me.UsernameTxtBx = New System.Windows.Forms.TextBox()
        Me.UserNameLbl = New System.Windows.Forms.Label()
        Me.PasswordLbl = New System.Windows.Forms.Label()
        Me.PasswordTxtBx = New System.Windows.Forms.TextBox()
        Me.ServerLbl = New System.Windows.Forms.Label()
        Me.ServerTxBx = New System.Windows.Forms.TextBox()
        Me.FileLbl = New System.Windows.Forms.Label()
        Me.TableNameLbl = New System.Windows.Forms.Label()
        Me.DataNameTxBx = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UpLoadBtn = New System.Windows.Forms.Button()
        Me.ConnectLbl = New System.Windows.Forms.Label()
        Me.ReturnBtn = New System.Windows.Forms.Button()
        Me.InfoLbl = New System.Windows.Forms.Label()
        Me.SaveFD = New System.Windows.Forms.SaveFileDialog()
        Me.DataBaseTypeLbl = New System.Windows.Forms.Label()
        Me.DatabaseTypeCmBx = New System.Windows.Forms.ComboBox()
        Me.DBFileNameLbl = New System.Windows.Forms.Label()
        Me.DBFileLocationTxBx = New System.Windows.Forms.TextBox()
        Me.ShowPWBtn = New System.Windows.Forms.Button()
        Me.LocalDBCkBx = New System.Windows.Forms.CheckBox()
        Me.LoginDBCkBx = New System.Windows.Forms.CheckBox()
        Me.LogoutBtn = New System.Windows.Forms.Button()
        CType(Me.SQLDataDGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LoginBtn
        '
        Me.LoginBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LoginBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoginBtn.Location = New System.Drawing.Point(947, 7)
        Me.LoginBtn.Name = "LoginBtn"
        Me.LoginBtn.Size = New System.Drawing.Size(127, 59)
        Me.LoginBtn.TabIndex = 0
        Me.LoginBtn.Text = "Login" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Server"
        Me.LoginBtn.UseVisualStyleBackColor = True
        '
        'SQLDataDGV
        '
        Me.SQLDataDGV.AllowUserToAddRows = False
        Me.SQLDataDGV.AllowUserToDeleteRows = False
        Me.SQLDataDGV.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.SQLDataDGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SQLDataDGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.SQLDataDGV.Location = New System.Drawing.Point(14, 241)
        Me.SQLDataDGV.Name = "SQLDataDGV"
        Me.SQLDataDGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToFirstHeader
        Me.SQLDataDGV.Size = New System.Drawing.Size(1314, 316)
        Me.SQLDataDGV.TabIndex = 1
        '
        'UsernameTxtBx
        '
        Me.UsernameTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UsernameTxtBx.Location = New System.Drawing.Point(685, 13)
        Me.UsernameTxtBx.Name = "UsernameTxtBx"
        Me.UsernameTxtBx.Size = New System.Drawing.Size(149, 27)
        Me.UsernameTxtBx.TabIndex = 2
        Me.UsernameTxtBx.Text = "operator1"
        '
        'UserNameLbl
        '
        Me.UserNameLbl.AutoSize = True
        Me.UserNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UserNameLbl.Location = New System.Drawing.Point(584, 17)
        Me.UserNameLbl.Name = "UserNameLbl"
        Me.UserNameLbl.Size = New System.Drawing.Size(61, 16)
        Me.UserNameLbl.TabIndex = 3
        Me.UserNameLbl.Text = "Username:"
        '
        'PasswordLbl
        '
        Me.PasswordLbl.AutoSize = True
        Me.PasswordLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordLbl.Location = New System.Drawing.Point(584, 55)
        Me.PasswordLbl.Name = "PasswordLbl"
        Me.PasswordLbl.Size = New System.Drawing.Size(59, 16)
        Me.PasswordLbl.TabIndex = 4
        Me.PasswordLbl.Text = "Password:"
        '
        'PasswordTxtBx
        '
        Me.PasswordTxtBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PasswordTxtBx.Location = New System.Drawing.Point(685, 52)
        Me.PasswordTxtBx.Name = "PasswordTxtBx"
        Me.PasswordTxtBx.Size = New System.Drawing.Size(149, 27)
        Me.PasswordTxtBx.TabIndex = 5
        Me.PasswordTxtBx.Text = "YOUR_PASSWORD"
        Me.PasswordTxtBx.UseSystemPasswordChar = True
        '
        'ServerLbl
        '
        Me.ServerLbl.AutoSize = True
        Me.ServerLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerLbl.Location = New System.Drawing.Point(20, 7)
        Me.ServerLbl.Name = "ServerLbl"
        Me.ServerLbl.Size = New System.Drawing.Size(137, 48)
        Me.ServerLbl.TabIndex = 7
        Me.ServerLbl.Text = "Server Name or" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "IP Address, Port Number:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "Default Port (1433)"
        '
        'ServerTxBx
        '
        Me.ServerTxBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ServerTxBx.Location = New System.Drawing.Point(166, 17)
        Me.ServerTxBx.Multiline = True
        Me.ServerTxBx.Name = "ServerTxBx"
        Me.ServerTxBx.Size = New System.Drawing.Size(408, 41)
        Me.ServerTxBx.TabIndex = 8
        Me.ServerTxBx.Text = "f4tserver"
        '
        'FileLbl
        '
        Me.FileLbl.AutoSize = True
        Me.FileLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileLbl.Location = New System.Drawing.Point(152, 218)
        Me.FileLbl.Name = "FileLbl"
        Me.FileLbl.Size = New System.Drawing.Size(203, 16)
        Me.FileLbl.TabIndex = 9
        Me.FileLbl.Text = "Database Table Name not Assigned"
        '
        'TableNameLbl
        '
        Me.TableNameLbl.AutoSize = True
        Me.TableNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableNameLbl.Location = New System.Drawing.Point(11, 218)
        Me.TableNameLbl.Name = "TableNameLbl"
        Me.TableNameLbl.Size = New System.Drawing.Size(121, 16)
        Me.TableNameLbl.TabIndex = 10
        Me.TableNameLbl.Text = "Database Table Name:"
        '
        'DataNameTxBx
        '
        Me.DataNameTxBx.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataNameTxBx.Location = New System.Drawing.Point(118, 77)
        Me.DataNameTxBx.Name = "DataNameTxBx"
        Me.DataNameTxBx.Size = New System.Drawing.Size(212, 23)
        Me.DataNameTxBx.TabIndex = 11
        Me.DataNameTxBx.Text = "f4tdatabasename"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(20, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 32)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Data Base Name:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(lowercase)"
        '
        'UpLoadBtn
        '
        Me.UpLoadBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpLoadBtn.Location = New System.Drawing.Point(517, 175)
        Me.UpLoadBtn.Name = "UpLoadBtn"
        Me.UpLoadBtn.Size = New System.Drawing.Size(127, 59)
        Me.UpLoadBtn.TabIndex = 13
        Me.UpLoadBtn.Text = "Upload Data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Server"
        Me.UpLoadBtn.UseVisualStyleBackColor = True
        '
        'ConnectLbl
        '
        Me.ConnectLbl.AutoSize = True
        Me.ConnectLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConnectLbl.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ConnectLbl.Location = New System.Drawing.Point(950, 69)
        Me.ConnectLbl.Name = "ConnectLbl"
        Me.ConnectLbl.Size = New System.Drawing.Size(126, 21)
        Me.ConnectLbl.TabIndex = 14
        Me.ConnectLbl.Text = "No Connection"
        '
        'ReturnBtn
        '
        Me.ReturnBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ReturnBtn.Location = New System.Drawing.Point(615, 577)
        Me.ReturnBtn.Name = "ReturnBtn"
        Me.ReturnBtn.Size = New System.Drawing.Size(122, 66)
        Me.ReturnBtn.TabIndex = 15
        Me.ReturnBtn.Text = "Return"
        Me.ReturnBtn.UseVisualStyleBackColor = True
        '
        'InfoLbl
        '
        Me.InfoLbl.AutoSize = True
        Me.InfoLbl.BackColor = System.Drawing.SystemColors.Info
        Me.InfoLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLbl.ForeColor = System.Drawing.Color.Navy
        Me.InfoLbl.Location = New System.Drawing.Point(16, 562)
        Me.InfoLbl.Name = "InfoLbl"
        Me.InfoLbl.Size = New System.Drawing.Size(402, 105)
        Me.InfoLbl.TabIndex = 16
        Me.InfoLbl.Text = resources.GetString("InfoLbl.Text")
        '
        'DataBaseTypeLbl
        '
        Me.DataBaseTypeLbl.AutoSize = True
        Me.DataBaseTypeLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataBaseTypeLbl.Location = New System.Drawing.Point(20, 122)
        Me.DataBaseTypeLbl.Name = "DataBaseTypeLbl"
        Me.DataBaseTypeLbl.Size = New System.Drawing.Size(133, 16)
        Me.DataBaseTypeLbl.TabIndex = 22
        Me.DataBaseTypeLbl.Text = "Server Database Format:"
        '
        'DatabaseTypeCmBx
        '
        Me.DatabaseTypeCmBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DatabaseTypeCmBx.FormattingEnabled = True
        Me.DatabaseTypeCmBx.Items.AddRange(New Object() {"MS SQL Server", "MS Access", "MS Azure", "Amazon AWS"})
        Me.DatabaseTypeCmBx.Location = New System.Drawing.Point(23, 145)
        Me.DatabaseTypeCmBx.Margin = New System.Windows.Forms.Padding(2)
        Me.DatabaseTypeCmBx.Name = "DatabaseTypeCmBx"
        Me.DatabaseTypeCmBx.Size = New System.Drawing.Size(145, 24)
        Me.DatabaseTypeCmBx.TabIndex = 23
        Me.DatabaseTypeCmBx.Text = "Select Database Format"
        '
        'DBFileNameLbl
        '
        Me.DBFileNameLbl.AutoSize = True
        Me.DBFileNameLbl.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBFileNameLbl.Location = New System.Drawing.Point(344, 103)
        Me.DBFileNameLbl.Name = "DBFileNameLbl"
        Me.DBFileNameLbl.Size = New System.Drawing.Size(89, 32)
        Me.DBFileNameLbl.TabIndex = 24
        Me.DBFileNameLbl.Text = "Local Database " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "File Location:"
        '
        'DBFileLocationTxBx
        '
        Me.DBFileLocationTxBx.Font = New System.Drawing.Font("Arial Narrow", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DBFileLocationTxBx.Location = New System.Drawing.Point(435, 108)
        Me.DBFileLocationTxBx.Margin = New System.Windows.Forms.Padding(2)
        Me.DBFileLocationTxBx.Name = "DBFileLocationTxBx"
        Me.DBFileLocationTxBx.Size = New System.Drawing.Size(464, 23)
        Me.DBFileLocationTxBx.TabIndex = 25
        '
        'ShowPWBtn
        '
        Me.ShowPWBtn.BackColor = System.Drawing.Color.Transparent
        Me.ShowPWBtn.BackgroundImage = CType(resources.GetObject("ShowPWBtn.BackgroundImage"), System.Drawing.Image)
        Me.ShowPWBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ShowPWBtn.Location = New System.Drawing.Point(847, 7)
        Me.ShowPWBtn.Margin = New System.Windows.Forms.Padding(2)
        Me.ShowPWBtn.Name = "ShowPWBtn"
        Me.ShowPWBtn.Size = New System.Drawing.Size(68, 84)
        Me.ShowPWBtn.TabIndex = 26
        Me.ShowPWBtn.UseVisualStyleBackColor = False
        '
        'LocalDBCkBx
        '
        Me.LocalDBCkBx.AutoSize = True
        Me.LocalDBCkBx.Font = New System.Drawing.Font("Segoe UI Variable Display", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LocalDBCkBx.Location = New System.Drawing.Point(346, 80)
        Me.LocalDBCkBx.Margin = New System.Windows.Forms.Padding(2)
        Me.LocalDBCkBx.Name = "LocalDBCkBx"
        Me.LocalDBCkBx.Size = New System.Drawing.Size(127, 20)
        Me.LocalDBCkBx.TabIndex = 27
        Me.LocalDBCkBx.Text = "Use Local Database"
        Me.LocalDBCkBx.UseVisualStyleBackColor = True
        '
        'LoginDBCkBx
        '
        Me.LoginDBCkBx.AutoSize = True
        Me.LoginDBCkBx.Location = New System.Drawing.Point(712, 175)
        Me.LoginDBCkBx.Name = "LoginDBCkBx"
        Me.LoginDBCkBx.Size = New System.Drawing.Size(152, 19)
        Me.LoginDBCkBx.TabIndex = 28
        Me.LoginDBCkBx.Text = "Login To Server At Startup"
        Me.LoginDBCkBx.UseVisualStyleBackColor = True
        '
        'LogoutBtn
        '
        Me.LogoutBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LogoutBtn.Font = New System.Drawing.Font("Segoe UI Variable Display", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LogoutBtn.Location = New System.Drawing.Point(947, 152)
        Me.LogoutBtn.Name = "LogoutBtn"
        Me.LogoutBtn.Size = New System.Drawing.Size(127, 59)
        Me.LogoutBtn.TabIndex = 30
        Me.LogoutBtn.Text = "Logout" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From Server"
        Me.LogoutBtn.UseVisualStyleBackColor = True
        '
        'Database
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1352, 692)
        Me.Controls.Add(Me.LogoutBtn)
        Me.Controls.Add(Me.LoginDBCkBx)
        Me.Controls.Add(Me.LocalDBCkBx)
        Me.Controls.Add(Me.ShowPWBtn)
        Me.Controls.Add(Me.DBFileLocationTxBx)
        Me.Controls.Add(Me.DBFileNameLbl)
        Me.Controls.Add(Me.DatabaseTypeCmBx)
        Me.Controls.Add(Me.DataBaseTypeLbl)
        Me.Controls.Add(Me.InfoLbl)
        Me.Controls.Add(Me.ReturnBtn)
        Me.Controls.Add(Me.ConnectLbl)
        Me.Controls.Add(Me.UpLoadBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DataNameTxBx)
        Me.Controls.Add(Me.TableNameLbl)
        Me.Controls.Add(Me.FileLbl)
        Me.Controls.Add(Me.ServerTxBx)
        Me.Controls.Add(Me.ServerLbl)
        Me.Controls.Add(Me.PasswordTxtBx)
        Me.Controls.Add(Me.PasswordLbl)
        Me.Controls.Add(Me.UserNameLbl)
        Me.Controls.Add(Me.UsernameTxtBx)
        Me.Controls.Add(Me.SQLDataDGV)
        Me.Controls.Add(Me.LoginBtn)
        Me.Font = New System.Drawing.Font("Segoe UI Variable Display", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Database"
        Me.Text = "Database"
        CType(Me.SQLDataDGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents LoginBtn As Button
    Friend WithEvents UsernameTxtBx As TextBox
    Friend WithEvents UserNameLbl As Label
    Friend WithEvents PasswordLbl As Label
    Friend WithEvents PasswordTxtBx As TextBox
    Friend WithEvents ServerLbl As Label
    Friend WithEvents ServerTxBx As TextBox
    Friend WithEvents FileLbl As Label
    Friend WithEvents TableNameLbl As Label
    Friend WithEvents DataNameTxBx As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents UpLoadBtn As Button
    Friend WithEvents ConnectLbl As Label
    Friend WithEvents ReturnBtn As Button
    Friend WithEvents InfoLbl As Label
    Friend WithEvents SaveFD As SaveFileDialog
    Friend WithEvents DataBaseTypeLbl As Label
    Friend WithEvents DatabaseTypeCmBx As ComboBox
    Friend WithEvents DBFileNameLbl As Label
    Friend WithEvents DBFileLocationTxBx As TextBox
    Friend WithEvents ShowPWBtn As Button
    Friend WithEvents LocalDBCkBx As CheckBox
    Friend WithEvents LoginDBCkBx As CheckBox
    Friend WithEvents LogoutBtn As Button
    Public WithEvents SQLDataDGV As DataGridView
End Class
