' Decides whether a directory's access control list grants both read and write access by scanning
' each rule once and setting four flags for read and write allow and deny; the result is True only
' when both allows and neither deny were seen. Rules for all identities, explicit and inherited,
' are pooled without matching any account.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Public Class FolderPermission

    Public Shared Function Check(ByVal folderPath As String)
        ' Any exception is caught, and the function then returns Nothing instead of a Boolean.
        Try
            Dim hasReadAccess As Boolean = False
            Dim readDenied As Boolean = False
            Dim hasWriteAccess As Boolean = False
            Dim writeDenied As Boolean = False

            ' Get the access control list (DACL) for the directory
            Dim directorySecurity As DirectorySecurity = Directory.GetAccessControl(folderPath)
            Dim rules As AuthorizationRuleCollection = directorySecurity.GetAccessRules(True, True, GetType(SecurityIdentifier))

            ' A rule counts only if it holds every bit of the composite right, so FullControl
            ' matches both checks, while ReadData alone matches neither.
            For Each rule As FileSystemAccessRule In rules
                ' Check for read permission
                If (rule.FileSystemRights And FileSystemRights.Read) = FileSystemRights.Read Then
                    If rule.AccessControlType = AccessControlType.Allow Then
                        hasReadAccess = True
                    ElseIf rule.AccessControlType = AccessControlType.Deny Then
                        readDenied = True
                    End If
                End If
                ' Check for write permission
                If (rule.FileSystemRights And FileSystemRights.Write) = FileSystemRights.Write Then
                    If rule.AccessControlType = AccessControlType.Allow Then
                        hasWriteAccess = True
                    ElseIf rule.AccessControlType = AccessControlType.Deny Then
                        writeDenied = True
                    End If
                End If
            Next

            'Return True only if both read and write access are allowed and no deny rules exist
            Return hasReadAccess And Not readDenied And hasWriteAccess And Not writeDenied
        Catch ex As Exception
        End Try
    End Function
End Class
