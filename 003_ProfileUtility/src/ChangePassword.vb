Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography

''' <summary>
''' Dialog that lets the current user change their password, and their PIN if they have one. It
''' updates the matching encrypted row in MainStartup.UserTable and writes that table to XML files
''' in the Settings folder under common application data.
''' </summary>
Public Class ChangePassword

    ''' <summary>
    ''' TopMost keeps the dialog above other windows. The PIN boxes appear only when
    ''' MainStartup.CurrentPIN is non-empty.
    ''' </summary>
    Private Sub ChangePassword_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
        CurrentPWTxBx.Text = MainStartup.CurrentPassword
        If MainStartup.CurrentPIN = "" Then
            CurrentPinLbl.Visible = False
            CurrentPinTxBx.Visible = False
            NewPinLbl.Visible = False
            NewPinTxBx.Visible = False
        Else
            CurrentPinLbl.Visible = True
            CurrentPinTxBx.Visible = True
            NewPinLbl.Visible = True
            NewPinTxBx.Visible = True
            CurrentPinTxBx.Text = MainStartup.CurrentPIN
            NewPinTxBx.Text = MainStartup.NewPIN
        End If

    End Sub

    Private Sub SubmitBtn_Click(sender As Object, e As EventArgs) Handles SubmitBtn.Click
        ' DialogResult is set to Cancel here and not changed later in this method. Success is
        ' signalled instead through Login1.PassFlag.
        DialogResult = DialogResult.Cancel
        If ValidatePassword(NewPWTxBx.Text, 8, 1, 1, 1, 1) Then
            ' A new password that differs from the confirmation and a PIN box that differs from
            ' MainStartup.CurrentPIN both lead to the same "does not match" message.
            If NewPWTxBx.Text = ConfirmPWTxBx.Text And CurrentPinTxBx.Text = MainStartup.CurrentPIN Then
                Dim SettingsDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                Dim today As DateTime = DateTime.Now
                Dim CreatedTime As String = today.ToLongDateString()
                MainStartup.NewPassword = NewPWTxBx.Text
                Dim Updated As Boolean = False
                For Each LoginRow As DataRow In MainStartup.UserTable.Rows
                    ' UserName and Password are stored encrypted, so each row is decrypted before
                    ' comparing. Every row that matches is updated, not just the first.
                    If (CurrentPWTxBx.Text = User.Decrypt(LoginRow.Item("Password").ToString())) And (MainStartup.CurrentUser = User.Decrypt(LoginRow.Item("UserName").ToString)) Then
                        ' The confirmation text is stored, which equals NewPWTxBx after the check
                        ' above. Pin is overwritten with the encrypted new-PIN text even when that
                        ' text is blank.
                        LoginRow("Password") = User.Encrypt(ConfirmPWTxBx.Text).ToString()
                        LoginRow("CreateTime") = User.Encrypt(CreatedTime)
                        LoginRow("Pin") = User.Encrypt(NewPinTxBx.Text).ToString()
                        Updated = True
                    End If
                Next
                ' When no row matched, nothing is written to disk. MainStartup.NewPassword has
                ' already been assigned by this point.
                If Not Updated Then
                    MessageBox.Show("Current password is incorrect")
                    Me.Close()
                    Return
                End If
                ' Schema and data go to separate files, so the table can be read back with its
                ' column types.
                MainStartup.UserTable.WriteXmlSchema(SettingsDir + "\Users_sh.xml")
                MainStartup.UserTable.WriteXml(SettingsDir + "\Users_dt.xml")
                ' Users without a new PIN get this message. Users with one get the combined
                ' message below instead, so only one confirmation appears.
                If NewPinTxBx.Text = "" Then
                    MessageBox.Show("New Password Saved!")
                End If
                Login1.PassFlag = True
                ' Each audit row has eight cells: timestamp, user, "System", event text, then four
                ' blanks.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Dim CurrentTime As String = DateTimeOffset.Now.ToString()
                    Dim row As String() = New String() {CurrentTime, MainStartup.CurrentUser, "System", "User Password Changed", "", "", "", ""}
                    AuditTrail.AuditGridView.Rows.Add(row)
                End If
                ' A PIN change is logged as a separate audit entry after the password entry.
                If NewPinTxBx.Text <> "" Then
                    MainStartup.NewPIN = NewPinTxBx.Text
                    MessageBox.Show("New Password and PIN Saved!")
                    If MainStartup.Menus.AuditEnableCkBx = True Then
                        Dim CurrentTime As String = DateTimeOffset.Now.ToString()
                        Dim row As String() = New String() {CurrentTime, MainStartup.CurrentUser, "System", "User PIN Changed", "", "", "", ""}
                        AuditTrail.AuditGridView.Rows.Add(row)
                    End If
                End If
            Else
                MessageBox.Show("Confirmed Password does not match new password")
            End If
        Else
            MessageBox.Show("Invalid Password, The password must be between 8-12 characters and contain 1 uppercase character, 1 lowercase character, 1 number and 1 special character and contain no white spaces, periods or commas")

        End If
        ' The form closes on every path, including validation failures.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checks each rule in turn and returns False at the first one that fails. For example,
    ''' "Abcdef1!" passes with 8 characters, 1 upper, 5 lower, 1 digit and 1 special. "Abcdef1."
    ''' counts '.' as special but is then rejected below.
    ''' </summary>
    Function ValidatePassword(pwd As String, Optional minLength As Integer = 8,
                              Optional numUpper As Integer = 1, Optional numLower As Integer = 1,
                              Optional numNumbers As Integer = 1, Optional numSpecial As Integer = 1) As Boolean
        ' Check the length.    
        If Len(pwd) < minLength Then Return False
        ' Check for minimum number of occurrences.    
        Dim regex As Regex = New Regex("[A-Z]")
        If regex.Matches(pwd).Count < numUpper Then Return False
        regex = New Regex("[a-z]")
        If regex.Matches(pwd).Count < numLower Then Return False
        regex = New Regex("[0-9]")
        If regex.Matches(pwd).Count < numNumbers Then Return False
        ' Any character that is not an ASCII letter or digit counts as special here, including
        ' spaces, commas and periods, which the checks below reject.
        regex = New Regex("[^a-zA-Z0-9]")
        If regex.Matches(pwd).Count < numSpecial Then Return False

        If pwd.Contains(" ") Then Return False
        If pwd.Contains(",") Then Return False
        If pwd.Contains(".") Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Only NewPWTxBx is read to decide the state. The three new-value boxes then flip together,
    ''' and a green button marks them as visible.
    ''' </summary>
    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        If NewPWTxBx.UseSystemPasswordChar = True Then
            ShowPWBtn.BackColor = Color.Green
            NewPinTxBx.UseSystemPasswordChar = False
            ConfirmPWTxBx.UseSystemPasswordChar = False
            NewPWTxBx.UseSystemPasswordChar = False
        Else
            NewPinTxBx.UseSystemPasswordChar = True
            ShowPWBtn.BackColor = Color.Transparent
            ConfirmPWTxBx.UseSystemPasswordChar = True
            NewPWTxBx.UseSystemPasswordChar = True
        End If
    End Sub
End Class
