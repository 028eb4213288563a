''' <summary>
''' Asks for the password of a new Access database file. OK keeps it in MainStartup.AccessPW, which
''' the Database form sets on the file after the table is written (ALTER DATABASE PASSWORD).
''' </summary>
Public Class AccessLogin
    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        MainStartup.AccessPW = PasswordTxBx.Text
    End Sub
End Class
