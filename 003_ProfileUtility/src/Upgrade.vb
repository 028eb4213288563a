Public Class Upgrade
    Private Sub Upgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpgradeTxBx.Text = ""
        ' With no serial number recorded (an unregistered copy) the label keeps its "XX".
        If MainStartup.CodeTable.Rows.Count > 0 Then SNLbl.Text = User.Decrypt(MainStartup.CodeTable.Rows(0)(0))
    End Sub

    Private Sub SubBtn_Click(sender As Object, e As EventArgs) Handles SubBtn.Click
        Dim CodeNum As Integer
        ' Integer.Parse throws if the decrypted serial in the first cell of CodeTable is not a
        ' plain integer. With no serial recorded, serial 0 has no codes and every code is refused.
        CodeNum = Upgrade1.Check(If(MainStartup.CodeTable.Rows.Count > 0, Integer.Parse(User.Decrypt(MainStartup.CodeTable.Rows(0)(0))), 0), UpgradeTxBx.Text)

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
