' Dialog that changes a user's password, role and pin. On load, it fills its fields from the Old
' values held on Security1. On submit, the new password must pass Security1.ValidatePassword and
' match the confirmation box. The encrypted values are then written into the shared
' MainStartup.UserTable row and saved as XML schema and data files. An audit row is added when
' auditing is enabled.
Imports System.IO
Imports System.Security
Imports System.Security.Cryptography
Public Class ResetPW
    Private Sub ResetPW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TopMost = True
        'This Window opens in front and stays in front
        FullNameTxBx.Text = Security1.OldFullName
        UserNameTxBx.Text = Security1.OldUserName
        PinTxBx.Text = Security1.OldPin
        PWTxBx.Text = Security1.OldPassword
        RoleCmboBx.SelectedItem = Security1.OldRole
    End Sub

    Private Sub SubmitBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitBtn.Click
        Try


            ' Validation runs before the match check, so a failing password shows the Else message
            ' even if the confirmation differs.
            If Security1.ValidatePassword(PWTxBx.Text, 8, 1, 1, 1, 1) Then
                ' A mismatch exits before any row or file is touched.
                If PWTxBx.Text <> ConfirmPWTxBx.Text Then
                    MessageBox.Show("Passwords do not match, please enter a matching confirming passoword!", "Passwords", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                    Exit Sub
                End If
                'Build a path to save the User settings
                Dim UserSettingsPathname As String = Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                ' The row edited is the user of whichever row is current in Security1's grid when
                ' Save is pressed, found by user name; with no current cell this throws and the
                ' catch below reports it.
                Dim UserRow As DataRow = Security1.FindUserRow(Security1.UsersDataGridView.CurrentCell.RowIndex)
                ' All three fields are rewritten, even if only the password changed, each as the
                ' string form of User.Encrypt's result.
                UserRow.Item("Password") = User.Encrypt(PWTxBx.Text).ToString
                UserRow.Item("Role") = User.Encrypt(CStr(RoleCmboBx.SelectedItem)).ToString
                UserRow.Item("Pin") = User.Encrypt(PinTxBx.Text).ToString
                'Write the updates to the Users xml files
                MainStartup.UserTable.WriteXmlSchema(UserSettingsPathname & "\Users_sh.xml")
                MainStartup.UserTable.WriteXml(UserSettingsPathname & "\Users_dt.xml")
                'Audit trail function
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Dim times As String = DateTimeOffset.Now.ToString
                    AuditTrail.AuditGridView.Rows.Add(times, MainStartup.UserLoginLbl.Text, "System", "User: " & FullNameTxBx.Text & " Permissions Changed", "", "", "", "")
                End If
                MessageBox.Show("Selected User Permissions Updated!", "Permissions", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
                ' The form closes only on success; any exception is shown by the catch below and
                ' leaves the dialog open for another attempt.
                Me.Close()
            Else
                MessageBox.Show("Invalid Password, The password must be between 8-12 characters and contain 1 uppercase character, 1 lowercase character, 1 number and 1 special character and contain no white spaces, periods or commas")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        ' The toggle state is read from PWTxBx alone, and ConfirmPWTxBx follows it; a green button
        ' means both passwords are visible.
        If PWTxBx.UseSystemPasswordChar = True Then
            PWTxBx.UseSystemPasswordChar = False
            ConfirmPWTxBx.UseSystemPasswordChar = False
            ShowPWBtn.BackColor = Color.Green
            Exit Sub
        End If
        PWTxBx.UseSystemPasswordChar = True
        ConfirmPWTxBx.UseSystemPasswordChar = True
        ShowPWBtn.BackColor = Color.Transparent
    End Sub
End Class
