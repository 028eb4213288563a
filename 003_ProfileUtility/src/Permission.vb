Imports System.Security.AccessControl
Imports System.IO

''' <summary>
''' Adds Deny or Allow rules on Delete for Everyone and Users to a given file.
''' </summary>
Public Class Permission

    Public Shared Sub PreventDelete(FilePath1 As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return ' Unix files carry no ACLs (SetAccessControl throws under Mono)
        ' Deny Delete Permissions
        Dim UsersGroup As String = "Everyone"
        Dim fsInfo As New FileInfo(FilePath1)
        ' This FileSecurity starts from the file's current rules, and the rules below are added to it.
        Dim fileSec As FileSecurity = fsInfo.GetAccessControl()
        Dim deny_delete As New FileSystemAccessRule(UsersGroup, FileSystemRights.Delete, AccessControlType.Deny)
        fileSec.AddAccessRule(deny_delete)
        fsInfo.SetAccessControl(fileSec)
        Dim UsersGroup1 As String = "Users"
        Dim deny_delete1 As New FileSystemAccessRule(UsersGroup1, FileSystemRights.Delete, AccessControlType.Deny)
        ' The second rule joins the first in the same fileSec, so this call writes both deny rules
        ' together.
        fileSec.AddAccessRule(deny_delete1)
        fsInfo.SetAccessControl(fileSec)
    End Sub
    Public Shared Sub AllowDelete(FilePath1 As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then Return ' Unix files carry no ACLs (SetAccessControl throws under Mono)
        ' ReEnable Delete Permissions
        Dim UsersGroup As String = "Everyone"
        Dim fsInfo As New FileInfo(FilePath1)
        Dim fileSec As FileSecurity = fsInfo.GetAccessControl()
        Dim allow_delete As New FileSystemAccessRule(UsersGroup, FileSystemRights.Delete, AccessControlType.Allow)
        fileSec.AddAccessRule(allow_delete)
        fsInfo.SetAccessControl(fileSec)
        Dim UsersGroup1 As String = "Users"

        Dim allow_delete1 As New FileSystemAccessRule(UsersGroup1, FileSystemRights.Delete, AccessControlType.Allow)
        ' As in PreventDelete, this call writes both allow rules together.
        fileSec.AddAccessRule(allow_delete1)
        fsInfo.SetAccessControl(fileSec)
    End Sub

End Class
