''' <summary>
''' Login dialog of the Security part, shown from the Login menu and again by write jobs when
''' Menus.ReAuthenticationCkBx asks for re-authentication. The typed user name and password (and the
''' PIN when Menus.UserPINCkBx is set) are checked against MainStartup.UserTable, the user list that
''' Security1 keeps encrypted with User.Encrypt in Settings\Users_sh.xml and Users_dt.xml. A good
''' login makes the user current ("Current User: name"), applies the menus of the user's role, writes
''' an audit entry and closes with DialogResult OK and MainStartup.LoginFlag set. After
''' LoginFailAttemptsLimit failed tries the user name is locked out for Menus.LockOutTime minutes.
''' </summary>
Public Class Login1

    ''' <summary>
    ''' Set by ChangePassword once an expired password has been replaced.
    ''' </summary>
    Public PassFlag As Boolean = False

    Private Sub Login1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        ' The PIN is asked for only when the Security settings require one.
        If MainStartup.Menus.UserPINCkBx = True Then
            PINLbl.Visible = True
            PINTxBx.Visible = True
        Else
            PINLbl.Visible = False
            PINTxBx.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Reads the saved user list into MainStartup.UserTable when it has not been read yet.
    ''' </summary>
    Friend Shared Sub LoadUsers()
        Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        If MainStartup.UserTable.Rows.Count = 0 And File.Exists(FilePath & "\Users_sh.xml") And File.Exists(FilePath & "\Users_dt.xml") Then
            If MainStartup.UserTable.Columns.Count = 0 Then MainStartup.UserTable.ReadXmlSchema(FilePath & "\Users_sh.xml")
            MainStartup.UserTable.ReadXml(FilePath & "\Users_dt.xml")
        End If
    End Sub

    ''' <summary>
    ''' Returns the row of the user whose decrypted user name and password (and PIN when PINs are
    ''' on) match, or Nothing.
    ''' </summary>
    Friend Shared Function FindUser(ByVal UserName As String, ByVal Password As String, ByVal Pin As String) As DataRow
        LoadUsers()
        For Each LoginRow As DataRow In MainStartup.UserTable.Rows
            If UserName = User.Decrypt(LoginRow.Item("UserName").ToString) And Password = User.Decrypt(LoginRow.Item("Password").ToString) Then
                If MainStartup.Menus.UserPINCkBx = True Then
                    If Pin <> User.Decrypt(LoginRow.Item("Pin").ToString) Then Return Nothing
                End If
                Return LoginRow
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' True while UserName is the locked-out user and the lock-out time has not run out.
    ''' CurrentLockTime holds the minute the lock began.
    ''' </summary>
    Friend Shared Function IsLockedOut(ByVal UserName As String) As Boolean
        If UserName = "" Or UserName <> MainStartup.LockedOutUser Then Return False
        Return NowMinute() - MainStartup.CurrentLockTime < Val(MainStartup.Menus.LockOutTime)
    End Function

    Private Shared Function NowMinute() As Integer
        Return CInt(DateTime.Now.Ticks \ TimeSpan.TicksPerMinute)
    End Function

    ''' <summary>
    ''' Counts a failed try. Returns True when this try reached LoginFailAttemptsLimit and locked
    ''' the user name out.
    ''' </summary>
    Friend Shared Function LoginFailed(ByVal UserName As String) As Boolean
        MainStartup.LoginFlag = False
        MainStartup.LoginFailedAttempts = MainStartup.LoginFailedAttempts + 1
        If MainStartup.LoginFailedAttempts >= MainStartup.LoginFailAttemptsLimit Then
            MainStartup.LoginFailedAttempts = 0
            MainStartup.LockedOutUser = UserName
            MainStartup.CurrentLockTime = NowMinute()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Makes the user of LoginRow the current user and shows the menus of the user's role.
    ''' </summary>
    Friend Shared Sub LoginUser(ByVal LoginRow As DataRow, ByVal Password As String)
        Dim UserName As String = User.Decrypt(LoginRow.Item("UserName").ToString)
        MainStartup.CurrentUser = UserName
        MainStartup.CurrentPassword = Password
        MainStartup.CurrentPIN = User.Decrypt(LoginRow.Item("Pin").ToString)
        MainStartup.LoginFailedAttempts = 0
        MainStartup.AutoLogoutTime = 0
        MainStartup.UserLoggedInFlg = True
        MainStartup.UserLoggedOutFlg = False
        MainStartup.LoginFlag = True
        MainStartup.UserLoginLbl.Text = "Current User: " & UserName
        ' Each role shows the main menu items and the panel items its flags in MenuMgr allow.
        Try
            Select Case User.Decrypt(LoginRow.Item("Role").ToString)
                Case "Operator"
                    Display.StartUpOpMenus()
                    SetMenu.OpDisplays()
                Case "Technician"
                    Display.StartUpTechMenus()
                    SetMenu.TechDisplays()
                Case "Supervisor"
                    Display.StartUpSupMenus()
                    SetMenu.SupDisplays()
            End Select
        Catch
        End Try
        MainStartup.LogoutMenuItem.Visible = True
        MainStartup.LogoutMenuItem.Enabled = True
        AddAudit.Controller(Nothing, "", "", "User Logged In", Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' True when password expiry is on and the password is older than Menus.UserDays days.
    ''' CreateTime holds the date the password was set, as a long date.
    ''' </summary>
    Friend Shared Function PasswordExpired(ByVal LoginRow As DataRow) As Boolean
        Dim Created As DateTime
        If MainStartup.Menus.UserTimeCkBx = True Then
            If DateTime.TryParse(User.Decrypt(LoginRow.Item("CreateTime").ToString), Created) Then
                Return DateTime.Now.Subtract(Created).TotalDays > Val(MainStartup.Menus.UserDays)
            End If
        End If
        Return False
    End Function

    Private Sub LoginBtn_Click(sender As Object, e As EventArgs) Handles LoginBtn.Click
        Try
            Dim UserName As String = UserNameTxBx.Text
            If IsLockedOut(UserName) Then
                MainStartup.LoginFlag = False
                MessageBox.Show("User " & UserName & " is locked out, please try again in " & MainStartup.Menus.LockOutTime & " minutes!")
                Exit Sub
            End If
            Dim LoginRow As DataRow = FindUser(UserName, PasswordTxBx.Text, PINTxBx.Text)
            If LoginRow Is Nothing Then
                If LoginFailed(UserName) Then
                    AddAudit.Controller(Nothing, "", "", "User " & UserName & " Locked Out", Nothing, Nothing)
                    MessageBox.Show("Too many failed logins, user " & UserName & " is locked out for " & MainStartup.Menus.LockOutTime & " minutes!")
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                Else
                    MessageBox.Show("Invalid Password or Username or PIN if enabled, please try correct and try again!")
                    PasswordTxBx.Text = ""
                End If
                Exit Sub
            End If
            ' An expired password has to be changed before the login goes on. ChangePassword
            ' finds the user through CurrentUser and CurrentPassword and sets PassFlag on success.
            If PasswordExpired(LoginRow) Then
                MessageBox.Show("Your password has expired, please enter a new password!")
                MainStartup.CurrentUser = UserName
                MainStartup.CurrentPassword = PasswordTxBx.Text
                MainStartup.CurrentPIN = User.Decrypt(LoginRow.Item("Pin").ToString)
                PassFlag = False
                ChangePassword.ShowDialog()
                ChangePassword.Dispose()
                If PassFlag = False Then
                    MainStartup.LoginFlag = False
                    Me.DialogResult = DialogResult.Cancel
                    Me.Close()
                    Exit Sub
                End If
                LoginUser(LoginRow, MainStartup.NewPassword)
            Else
                LoginUser(LoginRow, PasswordTxBx.Text)
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MainStartup.LoginFlag = False
            MessageBox.Show("Login failure: " + ex.Message)
        End Try
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        MainStartup.LoginFlag = False
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        If PasswordTxBx.UseSystemPasswordChar = True Then
            ShowPWBtn.BackColor = Color.Green
            PasswordTxBx.UseSystemPasswordChar = False
        Else
            PasswordTxBx.UseSystemPasswordChar = True
            ShowPWBtn.BackColor = Color.Transparent
        End If
    End Sub
End Class
