Public Class Upgrade
    Private Sub Upgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpgradeTxBx.Text = ""
        SNLbl.Text = User.Decrypt(MainStartup.CodeTable.Rows(0)(0))
    End Sub

    Private Sub SubBtn_Click(sender As Object, e As EventArgs) Handles SubBtn.Click
        Dim CodeNum As Integer
        ' Integer.Parse throws if the decrypted serial in the first cell of CodeTable is not a
        ' plain integer.
        CodeNum = Upgrade1.Check(Integer.Parse(User.Decrypt(MainStartup.CodeTable.Rows(0)(0))), UpgradeTxBx.Text)

        If CodeNum = "0" Then
            MainStartup.Menus.VibeGpBx = False
            MainStartup.Menus.VibeGpBx = False
            MainStartup.Menus.D4TGpBx = False
        ElseIf CodeNum = "1" Then
            MainStartup.Menus.VibeGpBx = False
            MainStartup.Menus.VibeGpBx = True
            MainStartup.Menus.D4TGpBx = False
        ElseIf CodeNum = "2" Then
            MainStartup.Menus.VibeGpBx = True
            MainStartup.Menus.VibeGpBx = True
            MainStartup.Menus.D4TGpBx = True
        ElseIf CodeNum = "3" Then
            MainStartup.Menus.VibeGpBx = False
            MainStartup.Menus.VibeGpBx = False
            MainStartup.Menus.D4TGpBx = True
        ElseIf CodeNum = "4" Then
            ' Code 4 sets only this flag and leaves the group boxes as they were.
            MainStartup.Menus.EventOutUsedCkBx = True
        End If
        ' Closes on every result; codes outside 0 to 4 change nothing.
        Me.Close()
    End Sub
End Class
