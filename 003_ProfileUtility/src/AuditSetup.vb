Imports System.IO
Imports System.Runtime.InteropServices.WindowsRuntime
Public Class AuditSetup
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Dim FileName As String = "SettingsF4TM.XML"
        Dim SaveFilename As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), FileName)
        ' Must precede SaveXML so the file holds the new choices.
        Menus.AuditEnableCkBx = AuditEnableCkBx.Checked
        Menus.AuditCommentCkBx = AuditCommentCkBx.Checked
        Try
            ' The audit password is converted only for the file write; the line after SaveXML
            ' restores it. The FTP password is kept encrypted in memory and is written as it is.
            Menus.AuditPassword = Encrypt.PlainText(Menus.AuditPassword)
            If Not XmlFileHelper.SaveXML(SaveFilename, Menus, GetType(MenuMgr)) Then
                MessageBox.Show("Save XML File Error")
            End If
            Menus.AuditPassword = Decrypt.EncryptText(Menus.AuditPassword)
        Catch ex As Exception
            MessageBox.Show("Directory Create Error")
        End Try
        ' Closes even when saving failed.
        Me.Close()
    End Sub

    Private Sub AuditCommentCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles AuditCommentCkBx.CheckedChanged

    End Sub

    Private Sub AuditSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
