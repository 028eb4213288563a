Imports System.IO
Imports System.Text.RegularExpressions

Partial Public Class Security1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the PIN and expiry check boxes into MainStartup.Menus and writes all of Menus to
    ''' SettingsF4TM.XML. ExpDaysTxBx.Text is copied only while PWExpireCxBx is checked, so an
    ''' unchecked box leaves the previous UserDays in Menus and in the saved file.
    ''' </summary>
    Private Sub SaveBtn1_Click(sender As Object, e As EventArgs)
        MainStartup.Menus.UserPINCkBx = PinEnableCkBx.Checked
        MainStartup.Menus.UserTimeCkBx = PWExpireCxBx.Checked
        If (PWExpireCxBx.Checked = True) Then
            MainStartup.Menus.UserDays = ExpDaysTxBx.Text
        End If
        Dim XMLFile As String = ("SettingsF4TM.XML")
        ' CommonApplicationData is the machine-wide data folder, so every account on the PC shares
        ' this settings file. The same ProcessView\Settings folder also holds Users_sh.xml and
        ' Users_dt.xml, which the user handlers below read and write.
        Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim FullPath As String = Path.Combine(FilePath, XMLFile)
        ' CreateDirectory builds both the ProcessView and Settings levels when they are missing
        ' and does nothing when they exist, so the save always has a folder to write into, even on
        ' a first run.
        If Not Directory.Exists(FilePath) Then
            Directory.CreateDirectory(FilePath)
        End If
        ' AuditPassword goes through Encrypt.PlainText only for the save, and through
        ' Decrypt.EncryptText straight after it. The file therefore holds the Encrypt.PlainText
        ' form. Keep these three steps together and in this order.
        MainStartup.Menus.AuditPassword = Encrypt.PlainText(MainStartup.Menus.AuditPassword)
        ' SaveXML reports its result as a Boolean, and only the message depends on it. The
        ' AuditPassword call after the If runs whether the save worked or not.
        If XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)) Then
            MsgBox("Passwords Stored")
        Else
            MessageBox.Show("Password file not saved")
        End If
        MainStartup.Menus.AuditPassword = Decrypt.EncryptText(MainStartup.Menus.AuditPassword)
    End Sub
    ''' <summary>
    ''' Copies every setting on the form into MainStartup.Menus, not only the password ones, and
    ''' saves them with the same sequence as SaveBtn1_Click. It then rebuilds the menus through
    ''' Display.MainMenus and closes the form. A failed save is reported, but the form still closes
    ''' and the new values stay only in Menus.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        MainStartup.Menus.UserPINCkBx = PinEnableCkBx.Checked
        MainStartup.Menus.UserTimeCkBx = PWExpireCxBx.Checked
        ' Unlike SaveBtn1_Click, UserDays is taken here whether or not expiry is checked.
        MainStartup.Menus.UserDays = ExpDaysTxBx.Text
        MainStartup.Menus.AutoLogoutCkBx = AutoLogoutCkBx.Checked
        MainStartup.Menus.AutoLogoutTime = AutoLogoutTimeTxBx.Text
        MainStartup.Menus.DigitalSigCkBx = DigitalSigCkBx.Checked
        MainStartup.Menus.LockOutTime = LockOutTimeTxBx.Text
        MainStartup.Menus.AuditEnableCkBx = AuditEnableCkBx.Checked
        MainStartup.Menus.AuditCommentCkBx = AuditCommentCkBx.Checked
        MainStartup.Menus.ReAuthenticationCkBx = ReAuthenticationCkBx.Checked
        ' SelectedItem is Nothing when no entry is chosen, and that is what gets stored.
        MainStartup.Menus.AutoLoginCmbBx = AutoLoginCmbBx.SelectedItem
        MainStartup.Menus.HideMenuCkBx = HideMenuCkBx.Checked
        Dim XMLFile As String
        XMLFile = ("SettingsF4TM.XML")
        Dim FilePath As String = ""
        FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim FullPath As String = Path.Combine(FilePath, XMLFile)
        If Not Directory.Exists(FilePath) Then
            Directory.CreateDirectory(FilePath)
        End If
        ' The menus are rebuilt only after the save and after AuditPassword has gone through
        ' Decrypt.EncryptText again.
        MainStartup.Menus.AuditPassword = Encrypt.PlainText(MainStartup.Menus.AuditPassword)
        If (Not (XmlFileHelper.SaveXML(FullPath, MainStartup.Menus, GetType(MenuMgr)))) Then
            MessageBox.Show("Error Saving XML File")
        End If
        MainStartup.Menus.AuditPassword = Decrypt.EncryptText(MainStartup.Menus.AuditPassword)
        Call Display.MainMenus()
        MessageBox.Show("Any changes to the permissions for roles will not be implemented until the current user is logged off!", "Permissions Change", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one user. The two password boxes must match and ValidatePassword must pass. Then the
    ''' list is reloaded from disk and the name is checked for duplicates, and the encrypted row is
    ''' appended and both XML files are rewritten. Any exception, for example
    ''' RoleCmboBx.SelectedItem being Nothing, is shown as a "Password failure" message and stops
    ''' the rest.
    ''' </summary>
    Private Sub SubmitBtn_Click(sender As Object, e As EventArgs) Handles SubmitBtn.Click
        Try
            If PWTxBx.Text = ConfirmPWTxBx.Text Then
                If ValidatePassword(PWTxBx.Text) Then
                    Dim FilePath As String
                    FilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                    ' Clear removes the rows but keeps the columns, so existing users come only
                    ' from the files read next. The write below then stores what was read plus the
                    ' new row.
                    MainStartup.UserTable.Clear()
                    ' Only the schema file's presence is tested. The data file is read on the
                    ' basis that both are always written together, as the writes below do.
                    If File.Exists(FilePath & "\Users_sh.xml") Then
                        MainStartup.UserTable.ReadXmlSchema(FilePath & "\Users_sh.xml")
                        MainStartup.UserTable.ReadXml(FilePath & "\Users_dt.xml")
                    ElseIf MainStartup.UserTable.Columns.Count = 0 Then
                        ' The first user of this PC: the list starts with the columns the Security part reads.
                        For Each Col As String In {"FullName", "UserName", "Password", "Role", "CreateTime", "Pin"}
                            ' The new row is an object array filled by position, so the columns
                            ' must stay in this order to match it.
                            MainStartup.UserTable.Columns.Add(Col)
                        Next
                    End If
                    ' Each stored UserName is decrypted and compared with the typed name, and the
                    ' first match ends the scan. For example, with stored names op1 and op2,
                    ' typing op2 stops at the second row and nothing is written.
                    Dim IsDuplicate As Boolean = False
                    For Each dr1 As DataRow In MainStartup.UserTable.Rows
                        If UserNameTxBx.Text = User.Decrypt(dr1.Item("UserName").ToString) Then
                            MessageBox.Show("Duplicate User Name found, please enter a unique User Name!")
                            IsDuplicate = True
                            Exit For
                        End If
                    Next
                    If IsDuplicate = False Then
                        ' ToLongDateString keeps only the date, in the current culture's long
                        ' format, so CreateTime has no time of day.
                        Dim init_dt As String = DateTime.Now.ToLongDateString()
                        Dim pinstring As String = PinTxBx.Text
                        ' With PIN entry off, the stored Pin is the encrypted form of an empty
                        ' string, not a missing value.
                        If PinEnableCkBx.Checked = False Then
                            pinstring = ""
                        End If
                        ' Every field passes through User.Encrypt before it is stored, and the
                        ' values fill the columns in order.
                        MainStartup.UserTable.Rows.Add(New Object() {User.Encrypt(FullNameTxBx.Text), User.Encrypt(UserNameTxBx.Text), User.Encrypt(PWTxBx.Text), User.Encrypt(RoleCmboBx.SelectedItem.ToString), User.Encrypt(init_dt), User.Encrypt(pinstring)})
                        ' The schema is written before the data. The reload above needs
                        ' Users_sh.xml to exist before it will read Users_dt.xml.
                        MainStartup.UserTable.WriteXmlSchema(FilePath & "\Users_sh.xml")
                        MainStartup.UserTable.WriteXml(FilePath & "\Users_dt.xml")
                        MessageBox.Show("User Sucessfully Added!")
                    End If
                Else
                    MessageBox.Show("Invalid Password, The password must be between 8-12 characters and contain 1 uppercase character, 1 lowercase character, 1 number and 1 special character and contain no white spaces, periods or commas")
                End If
            Else
                MessageBox.Show("Passwords do not match, please confirm again or check original password!")
            End If
        Catch ex1 As Exception
            MessageBox.Show("Password failure: " + ex1.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False at the first test that fails: the minimum length, then at least numUpper,
    ''' numLower, numNumbers and numSpecial matches, then no space, comma or period. Example:
    ''' "Abcdefg1!" passes every test, while "Abcdefg1" fails the special test. Callers here use the
    ''' defaults.
    ''' </summary>
    Function ValidatePassword(ByVal pwd As String, Optional ByVal minLength As Integer = 8, Optional ByVal numUpper As Integer = 1, Optional ByVal numLower As Integer = 1, Optional ByVal numNumbers As Integer = 1, Optional ByVal numSpecial As Integer = 1) As Boolean
        ' Create the regular expressions
        Dim upper As New Regex("[A-Z]")
        Dim lower As New Regex("[a-z]")
        Dim number As New Regex("[0-9]")
        ' This pattern matches any character that is not an ASCII letter or digit, so a space,
        ' comma or period counts here and is then rejected below. A password therefore needs some
        ' other such character. For example, "Abcdefg1." counts one special character but returns
        ' False on the period test.
        Dim special As New Regex("[^a-zA-Z0-9]")
        ' Validate the password length
        If Len(pwd) < minLength Then
            ' Len returns 0 for Nothing, so a Nothing password fails here with the default
            ' minLength rather than throwing.
            Return False
        End If
        ' Validate the presence of uppercase letters
        If upper.Matches(pwd).Count < numUpper Then
            ' Matches(...).Count counts every occurrence. With numUpper = 2, "ABcdefg1!" passes
            ' and "Abcdefg1!" fails.
            Return False
        End If
        ' Validate the presence of lowercase letters
        If lower.Matches(pwd).Count < numLower Then
            Return False
        End If
        ' Validate the presence of numbers
        If number.Matches(pwd).Count < numNumbers Then
            Return False
        End If
        ' Validate the presence of special characters
        If special.Matches(pwd).Count < numSpecial Then
            Return False
        End If
        ' Validate the removal of white space characters
        If pwd.Contains(" ") Then
            Return False
        End If
        ' Validate the removal of comma characters
        If pwd.Contains(",") Then
            Return False
        End If
        ' Validate the removal of period (.) characters
        If pwd.Contains(".") Then
            Return False
        End If
        ' Return success
        Return True
    End Function

    Private Sub PinEnableTxBx_CheckedChanged(sender As Object, e As EventArgs)
        If PinEnableCkBx.Checked = True Then
            PinLbl.Visible = True
            PinTxBx.Visible = True
        Else
            PinLbl.Visible = False
            PinTxBx.Visible = False
        End If
    End Sub
    Private Sub PWExpireCxBx_CheckedChanged(sender As Object, e As EventArgs)
        If PWExpireCxBx.Checked = True Then
            ExpDaysTxBx.Visible = True
            DaysLbl.Visible = True
        Else
            ExpDaysTxBx.Visible = False
            DaysLbl.Visible = False
        End If
    End Sub
    Private Sub EditUser_Click(sender As Object, e As EventArgs) Handles EditUser.Click
        ' The grid is emptied first, so each click shows UserTable exactly once.
        UsersDataGridView.Rows.Clear()
        For Each dr1 As DataRow In MainStartup.UserTable.Rows
            ' Rows whose decrypted UserName is empty are left out. The tab handlers below filter
            ' on FullName instead.
            If Not (User.Decrypt(dr1.Item("UserName").ToString) = "") Then
                ' The grid columns are full name, user name and role. FindUserRow reads the user
                ' name from cell 1, so this order must stay.
                Me.UsersDataGridView.Rows.Add(User.Decrypt(dr1.Item("FullName")), User.Decrypt(dr1.Item("UserName")), User.Decrypt(dr1.Item("Role")))
            End If
        Next
    End Sub
    Private Sub UsersDataGridView_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UsersDataGridView.CurrentCellDirtyStateChanged
        ' Committing as soon as the cell is dirty makes a combo box choice raise CellValueChanged
        ' at once, instead of when the cell loses focus.
        UsersDataGridView.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub
    Private Sub UsersDataGridView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles UsersDataGridView.CellValueChanged
        Try
            ' Changes are saved only while IsLoaded is True. Otherwise the handler does nothing.
            If IsLoaded = True Then
                Dim val = String.Empty
                Dim FilePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                ' Only edits in a combo box column are saved, and the test compares the exact
                ' column type.
                If UsersDataGridView.Columns(e.ColumnIndex).GetType() Is GetType(DataGridViewComboBoxColumn) Then
                    val = UsersDataGridView.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
                    ' FindUserRow matches on the user name in cell 1. If no row matches it returns
                    ' Nothing, this line throws, and the Catch shows "User role not saved". The
                    ' role is stored encrypted, like the other fields.
                    FindUserRow(e.RowIndex).Item("Role") = User.Encrypt(val).ToString()
                    ' The whole table is rewritten, schema first and then data, for a single role
                    ' change.
                    MainStartup.UserTable.WriteXmlSchema(FilePath & "\Users_sh.xml")
                    MainStartup.UserTable.WriteXml(FilePath & "\Users_dt.xml")
                    MessageBox.Show("User Role Changed!")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("User role not saved: " + ex.Message)
        End Try
    End Sub
    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        DigitalSignature.Show()
    End Sub
    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        ' Both boxes take the opposite of PWTxBx's current state, and the button is green while
        ' the text is shown.
        If PWTxBx.UseSystemPasswordChar = True Then
            PWTxBx.UseSystemPasswordChar = False
            ConfirmPWTxBx.UseSystemPasswordChar = False
            ShowPWBtn.BackColor = Color.Green
        Else
            PWTxBx.UseSystemPasswordChar = True
            ConfirmPWTxBx.UseSystemPasswordChar = True
            ShowPWBtn.BackColor = Color.Transparent
        End If
    End Sub
    Private Sub SecureTab_TabIndexChanged(sender As Object, e As EventArgs) Handles SecureTab.TabIndexChanged
        ' Adds the users to the grid when the page at index 2 is selected. Unlike
        ' SelectedIndexChanged below, it does not clear the grid first, so the rows are appended
        ' to any already shown.
        If SecureTab.SelectedIndex = 2 Then
            For Each dr1 As DataRow In MainStartup.UserTable.Rows
                Dim total As Integer = MainStartup.UserTable.Rows.Count()
                If Not (User.Decrypt(dr1.Item("FullName").ToString) = "") Then
                    Me.UsersDataGridView.Rows.Add(User.Decrypt(dr1.Item("FullName")), User.Decrypt(dr1.Item("UserName")), User.Decrypt(dr1.Item("Role")))
                End If
            Next
        End If
    End Sub

    Private Sub SecureTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SecureTab.SelectedIndexChanged
        ' Selecting the page at index 2 clears the grid and refills it from UserTable, skipping
        ' rows whose decrypted FullName is empty.
        If SecureTab.SelectedIndex = 2 Then
            UsersDataGridView.Rows.Clear()
            For Each dr1 As DataRow In MainStartup.UserTable.Rows
                Dim total As Integer = MainStartup.UserTable.Rows.Count()
                If Not (User.Decrypt(dr1.Item("FullName").ToString) = "") Then
                    Me.UsersDataGridView.Rows.Add(User.Decrypt(dr1.Item("FullName")), User.Decrypt(dr1.Item("UserName")), User.Decrypt(dr1.Item("Role")))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the decrypted details of the user on the grid's current row into the Old fields, then
    ''' opens a new ResetPW window. Any exception, such as no current cell or no matching row, is
    ''' swallowed by the empty Catch, so nothing opens and no message is shown.
    ''' </summary>
    Private Sub ResetPWBtn_Click(sender As Object, e As EventArgs) Handles ResetPWBtn.Click
        Try
            If IsLoaded = True Then
                Dim cellint As Integer = Me.UsersDataGridView.CurrentCell.RowIndex
                Dim UserRow As DataRow = FindUserRow(cellint)
                OldFullName = User.Decrypt(UserRow("FullName"))
                OldUserName = User.Decrypt(UserRow("UserName"))
                OldPin = User.Decrypt(UserRow("Pin"))
                OldPassword = User.Decrypt(UserRow("Password"))
                OldRole = User.Decrypt(UserRow("Role"))
                Dim ResetPassword As ResetPW = New ResetPW
                ' Show is non-modal, so this handler returns while the ResetPW window stays open.
                ResetPassword.Show()
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Reads the user name from cell 1 of the given grid row, decrypts each stored UserName in turn
    ''' and returns the first match, or Nothing if none matches. SubmitBtn_Click rejects duplicate
    ''' names, so users added there match at most one row.
    ''' </summary>
    Friend Function FindUserRow(ByVal gridRow As Integer) As DataRow
        ' Convert.ToString turns a Nothing cell value into an empty string instead of throwing.
        Dim name As String = Convert.ToString(UsersDataGridView.Rows(gridRow).Cells(1).Value)
        For Each dr1 As DataRow In MainStartup.UserTable.Rows
            If User.Decrypt(dr1.Item("UserName").ToString) = name Then
                Return dr1
            End If
        Next
        Return Nothing
    End Function

End Class
