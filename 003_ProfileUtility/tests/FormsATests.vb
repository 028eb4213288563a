''' <summary>
''' Keypad, login, profile viewer and historical trend: the rules these windows carry.
''' </summary>
Public Class FormsATests

    ''' <summary>Shows the keypad, presses the keys and returns Display1 as it is when the keypad closes.</summary>
    Private Shared Function TypeOnKeypad(Keys As String, Finish As System.Func(Of Keyboard1, Button)) As String
        ' Each call builds its own keypad, so keys typed in one test never reach the keypad of
        ' another.
        Dim Keypad As New Keyboard1
        Dim Result As String = Nothing
        ' Display1 is read inside FormClosed, so Result is what the closing button left there, not
        ' simply what was typed.
        AddHandler Keypad.FormClosed, Sub() Result = Keypad.Display1.Text
        ' The keypad is shown first because PerformClick does nothing on a button that cannot be
        ' selected, and the buttons of a form that is not on screen cannot be.
        Keypad.Show()
        For Each Key As Char In Keys
            ' Only the keypad's top-level Controls are searched, and each character is matched
            ' against a button's Text. A character with no button is skipped without error, so
            ' "-12.5" needs "-" and "." keys as well as digits.
            For Each Btn As Control In Keypad.Controls
                If TypeOf Btn Is Button AndAlso Btn.Text = Key.ToString Then CType(Btn, Button).PerformClick()
            Next
        Next
        ' Finish picks the closing button, for example k.EnterBtn or k.CancelBtn, and it is
        ' clicked only after every key is in Display1.
        Finish(Keypad).PerformClick()
        ' If the chosen button leaves the keypad open, closing it here still raises FormClosed, so
        ' Result is set either way.
        If Keypad.Visible Then Keypad.Close()
        Return Result
    End Function

    <Fact>
    Public Sub KeypadEntersANumberIntoDisplay1()
        Assert.Equal("-12.5", TypeOnKeypad("-12.5", Function(k) k.EnterBtn))
    End Sub

    <Fact>
    Public Sub KeypadCancelLeavesDisplay1Empty()
        Assert.Equal("", TypeOnKeypad("127.0.0.1", Function(k) k.CancelBtn))
    End Sub

    ''' <summary>Saves one user the way Security1's "Add User" does and empties the loaded list.</summary>
    Private Shared Sub SaveUser(UserName As String, Password As String, Role As String)
        ' The files go to a Settings folder under the common application data folder.
        ' CreateDirectory does nothing when the folder already exists.
        Dim FilePath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        System.IO.Directory.CreateDirectory(FilePath)
        ' The table takes MainStartup.UserTable's name so the written XML carries that same name,
        ' and "Users" is used when the name is empty.
        Dim Users As New System.Data.DataTable(If(MainStartup.UserTable.TableName <> "", MainStartup.UserTable.TableName, "Users"))
        For Each Col As String In {"FullName", "UserName", "Password", "Role", "CreateTime", "Pin"}
            Users.Columns.Add(Col)
        Next
        ' Every field, the empty Pin included, goes through User.Encrypt. The row's six values
        ' follow the column order above.
        Users.Rows.Add(New Object() {User.Encrypt("Test User"), User.Encrypt(UserName), User.Encrypt(Password), User.Encrypt(Role), User.Encrypt(Date.Now.ToLongDateString()), User.Encrypt("")})
        ' Schema and data go to two files and both are overwritten, so after each call the saved
        ' list holds exactly this one user.
        Users.WriteXmlSchema(FilePath & "\Users_sh.xml")
        Users.WriteXml(FilePath & "\Users_dt.xml")
        ' The loaded list is emptied and the PIN and time options are turned off. A test then
        ' starts from the saved file alone and can pass an empty PIN.
        MainStartup.UserTable.Clear()
        MainStartup.Menus.UserPINCkBx = False
        MainStartup.Menus.UserTimeCkBx = False
    End Sub

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndAcceptsASavedUser()
        SaveUser("operator1", "Good#Pass1", "Operator")

        ' The wrong password must give Nothing. The same user with the saved password must give
        ' the row that LoginUser then takes.
        Assert.Null(Login1.FindUser("operator1", "Wrong#Pass1", ""))
        Dim LoginRow As System.Data.DataRow = Login1.FindUser("operator1", "Good#Pass1", "")
        Assert.NotNull(LoginRow)

        Login1.LoginUser(LoginRow, "Good#Pass1")
        Assert.True(MainStartup.LoginFlag)
        Assert.Equal("operator1", MainStartup.CurrentUser)
        ' The label is checked on the default MainStartup form from My.Forms, not through the
        ' shared fields read above.
        Assert.Equal("Current User: operator1", Global.Profile.Utility.My.MyProject.Forms.MainStartup.UserLoginLbl.Text)
    End Sub

    <Fact>
    Public Sub LoginLocksAUserOutAfterTheAllowedFailures()
        ' The counter, the locked user and the lockout time are shared, so they are reset before
        ' earlier tests can sway the count.
        MainStartup.LoginFailedAttempts = 0
        MainStartup.LockedOutUser = ""
        MainStartup.Menus.LockOutTime = "30"
        ' With a limit of 3, for example, failures 1 and 2 return False and leave tech2 free, and
        ' failure 3 returns True and locks it.
        For i As Integer = 1 To MainStartup.LoginFailAttemptsLimit - 1
            Assert.False(Login1.LoginFailed("tech2"))
        Next
        Assert.False(Login1.IsLockedOut("tech2"))
        Assert.True(Login1.LoginFailed("tech2"))
        Assert.True(Login1.IsLockedOut("tech2"))
        Assert.False(Login1.IsLockedOut("other"))
        ' A lockout time of "0" is expected to free tech2 at once.
        MainStartup.Menus.LockOutTime = "0"
        Assert.False(Login1.IsLockedOut("tech2"))
    End Sub

    <Fact>
    Public Sub ChangePasswordSavesANewPin()
        SaveUser("pinuser1", "Good#Pass1", "Operator")
        ' SaveUser wrote a single row, so after LoadUsers Rows(0) is pinuser1.
        Login1.LoadUsers()
        MainStartup.UserTable.Rows(0)("Pin") = User.Encrypt("1111")
        MainStartup.CurrentUser = "pinuser1" : MainStartup.CurrentPassword = "Good#Pass1" : MainStartup.CurrentPIN = "1111"
        MainStartup.Menus.AuditEnableCkBx = False
        Using Window As New ChangePassword
            Window.Show()
            Window.NewPWTxBx.Text = "Next#Pass2" : Window.ConfirmPWTxBx.Text = "Next#Pass2" : Window.NewPinTxBx.Text = "2222"
            ' The click runs inside MainMenuTests.Answering, and the test expects Answering's
            ' result to contain the confirmation text.
            Assert.Contains("New Password and PIN Saved!", MainMenuTests.Answering(Sub() Window.SubmitBtn.PerformClick()))
        End Using
        ' PIN checking is on only for this lookup, so finding the user shows that both the new
        ' password and the new PIN were kept.
        MainStartup.Menus.UserPINCkBx = True
        Assert.NotNull(Login1.FindUser("pinuser1", "Next#Pass2", "2222"))
        MainStartup.Menus.UserPINCkBx = False
    End Sub

    <Fact>
    Public Sub ProfileViewerStartsReadingTheChosenPMProfile()
        ' Channel number 10 is set before the viewer shows, and the addresses expected below are
        ' the ones for this setting.
        MainStartup.SetupInfo1.F4ChannelNumber = 10
        Dim Viewer As New Profile1
        Viewer.Text = "Profile Viewer 1"
        Viewer.ProfileListBx.Items.Add("1:Ramp")
        Viewer.ProfileListBx.Items.Add("2:Bake")
        Viewer.Show()
        ' Choosing the second list item is what starts the read; no button is pressed.
        Viewer.ProfileListBx.SelectedIndex = 1

        ' Profile 2 of a PM starts 1000 registers above profile 1's step type at 4500.
        Assert.Equal(5500, MainStartup.ControlMain1.ProfileStepTypeAddr)
        Assert.Equal(0, MainStartup.ControlMain1.ProfileStepNumber)
        Assert.True(MainStartup.ControlMain1.FillArrayFlag)
        Assert.True(MainStartup.ControlMain1.ShowGraphFlag3)
        ' The graph flag and the serial pause are cleared so later tests do not start with them
        ' set.
        Viewer.Hide()
        MainStartup.ControlMain1.ShowGraphFlag3 = False
        MainStartup.PauseSerialComPort = False
    End Sub

    <Fact>
    Public Sub DataViewChartsTheNumericColumnsOfADataLog()
        Dim FileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "FormsATests_datalog.csv")
        ' The header has two numeric columns between Date/Time and the notes column. The three
        ' rows cross midnight.
        System.IO.File.WriteAllLines(FileName, {"Date,Time,Zone 1 Process Value (F),Zone 1 Heat PWR %,Data_Log_Notes",
                                      "01152025,23:59:58,100.5,40,",
                                      "01152025,23:59:59,101.5,45,Note",
                                      "01162025,00:00:00,102.5,50,End of Datalog File"})
        Dim View As New DataView

        ' LoadFile is expected to return 2, the count of numeric columns; Date, Time and the notes
        ' column are not counted.
        Assert.Equal(2, View.LoadFile(FileName))
        Assert.Equal(3, View.s1.Points.Count)
        Assert.Equal(102.5, View.s1.Points(2).YValues(0))
        ' The log ran past midnight, so the last row is plotted after the first ones.
        Assert.True(View.s1.Points(2).XValue > View.s1.Points(1).XValue)
        Assert.True(View.HasSecondaryYAxisSeries(View.Chart1))
        Assert.Null(View.s3)
    End Sub
End Class
