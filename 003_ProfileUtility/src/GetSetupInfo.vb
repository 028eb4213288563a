' Loads a SetupInfo object from an XML file in the ProcessView\Settings folder under the common
' application data folder. If the file is missing, cannot be opened or fails to deserialize, it
' hands back the object the caller passed in. ReadFile first calls VerifyFileAccess, which checks
' the directory, runs CheckFilePermissions to build an ACL report and then tries a read-only open;
' only the directory check and that open decide the result. Errors are shown in message boxes
' rather than thrown. MakeFileWritable is a separate helper that clears the read-only attribute.
Imports Profile
Imports System.IO
Imports System.Xml.Serialization
Imports System.Windows.Forms
Imports System.Security.AccessControl
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security

Public Class GetSetupInfo

    ' Everything in this class is static, therefore does not require an instance of the class
    Public Shared Function ReadFile(ByVal SetupInfoTemp As SetupInfo, ByVal Filename As String) As SetupInfo
        Try
            ' If Filename is an absolute path, Path.Combine returns it unchanged, so the settings
            ' folder is then ignored.
            Dim fullPath As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), _
                "ProcessView\Settings"), Filename)
            ' The serializer targets SetupInfo, so the XML root element must match that type for
            ' Deserialize to succeed.
            Dim serializer As XmlSerializer = New XmlSerializer(GetType(SetupInfo))

            ' A missing file is not an error: the caller's object comes back with no message, so
            ' the caller's values serve as defaults.
            If Not File.Exists(fullPath) Then
                Return SetupInfoTemp
            End If

            ' Verify file access permissions
            Dim accessCheck = VerifyFileAccess(fullPath)
            ' Item1 is False when the directory is missing or the trial open failed, and Item2
            ' holds the text shown to the user.
            If Not accessCheck.Item1 Then
                MessageBox.Show(accessCheck.Item2, "File Access Error")
                Return SetupInfoTemp
            End If

            ' The Using block closes the stream on every exit, including the early returns in the
            ' inner catches.
            Using stream As New FileStream(fullPath, FileMode.Open, FileAccess.Read)
                Try
                    ' Deserialize reports malformed XML as InvalidOperationException, which gets
                    ' its own catch so the user sees a specific title.
                    SetupInfoTemp = CType(serializer.Deserialize(stream), SetupInfo)
                Catch ex As InvalidOperationException
                    MessageBox.Show($"XML deserialization error: {ex.Message}", "Deserialization Error")
                    Return SetupInfoTemp
                Catch ex As Exception
                    MessageBox.Show($"Error reading XML file: {ex.Message}", "File Read Error")
                    Return SetupInfoTemp
                End Try
            End Using
            Return SetupInfoTemp
        Catch ex As IO.IOException
            ' The outer catches handle failures outside deserialization, such as the FileStream
            ' constructor failing because the file became locked after VerifyFileAccess succeeded.
            MessageBox.Show($"IO Error while reading file:{Environment.NewLine}- File: {Filename}{Environment.NewLine}- Error: {ex.Message}",
                          "IO Error")
            Return SetupInfoTemp
        Catch ex As SecurityException
            MessageBox.Show($"Security error while accessing file:{Environment.NewLine}- File: {Filename}{Environment.NewLine}- Error: {ex.Message}",
                          "Security Error")
            Return SetupInfoTemp
        Catch ex As Exception
            ' Any other failure ends here, for example the XmlSerializer constructor throwing when
            ' SetupInfo cannot be serialized.
            MessageBox.Show(ex.Message & " Opening File Error at start up", "Unexpected Error")
            Return SetupInfoTemp
        End Try
    End Function

    ''' <summary>
    ''' Returns a tuple (ok, message), so ReadFile can show the reason without catching anything
    ''' itself.
    ''' </summary>
    Private Shared Function VerifyFileAccess(ByVal fileName As String) As (Boolean, String)
        Try
            ' Check if directory exists
            Dim directoryPath As String = Path.GetDirectoryName(fileName)
            ' GetDirectoryName returns null or empty for a root path, and Directory.Exists cannot
            ' check that.
            If String.IsNullOrEmpty(directoryPath) Then
                Return (False, "Invalid file path: Directory path cannot be extracted")
            End If

            If Not Directory.Exists(directoryPath) Then
                Return (False, $"Directory does not exist:{Environment.NewLine}" &
                              $"- Path: {directoryPath}")
            End If

            ' Check file permissions
            Dim checkAttempt As (Boolean, String) = CheckFilePermissions(fileName)
            ' A failed ACL check is not final; the open attempt below then decides.

            ' Try to open the existing file to verify read access
            Try
                ' FileShare.Read lets other readers keep the file open during this trial open. A
                ' process holding it for writing causes an IOException, which is reported below as
                ' locked.
                Using fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.Read)
                    ' Check that the opened stream can be read
                    If Not fs.CanRead Then
                        Return (False, $"File exists but cannot be read:{Environment.NewLine}" &
                                      $"- File: {fileName}")
                    End If
                End Using
            Catch ex As IO.IOException
                Return (False, $"File is locked or in use:{Environment.NewLine}" &
                          $"- File: {fileName}{Environment.NewLine}" &
                          $"- Error: {ex.Message}")
            Catch ex As UnauthorizedAccessException
                Return (False, $"Access denied:{Environment.NewLine}" &
                          $"- File: {fileName}{Environment.NewLine}" &
                          $"- Error: {ex.Message}")
            End Try

            Return (True, "File access verified successfully")

        Catch ex As Exception
            ' Anything outside the inner try, such as a malformed path rejected by
            ' GetDirectoryName, turns into a False result instead of an exception.
            Return (False, $"Unexpected error during file access verification:{Environment.NewLine}" &
                          $"- File: {fileName}{Environment.NewLine}" &
                          $"- Error: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Reads the file's ACL and makes two passes. A matching deny rule returns False at once;
    ''' otherwise the result is True if any matching allow rule grants Read or FullControl.
    ''' Identities match by substring, so "BUILTIN\Users" and "NT AUTHORITY\Authenticated Users"
    ''' both match "Users".
    ''' </summary>
    Public Shared Function CheckFilePermissions(ByVal filePath As String) As (Boolean, String)
        Try
            Dim security As FileSecurity = System.IO.File.GetAccessControl(filePath)
            ' Both explicit and inherited rules are included, and identities are translated to
            ' account names so the substring tests below can compare them.
            Dim accessRules As AuthorizationRuleCollection = security.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))

            Dim currentUser As String = Environment.UserName
            Dim hasReadPermission As Boolean = False

            ' Create a detailed report of permissions
            Dim permissionReport As StringBuilder = New StringBuilder()

            permissionReport.AppendLine($"File Permission Analysis for: {filePath}")
            permissionReport.AppendLine($"Current User: {currentUser}")
            permissionReport.AppendLine("-----------------------------------")

            ' Check for deny rules first
            For Each rule As FileSystemAccessRule In accessRules
                ' Deny rules are checked in their own first pass, so a deny wins whatever its
                ' position relative to allow rules.
                If rule.AccessControlType() = AccessControlType.Deny AndAlso
                   (rule.IdentityReference.Value.Contains(currentUser) OrElse
                    rule.IdentityReference.Value.Contains("Users") OrElse
                    rule.IdentityReference.Value.Contains("Everyone")) Then
                    ' HasFlag(Read) needs every bit of the composite Read right, so a rule that
                    ' covers only part of it, such as ReadData alone, does not match.
                    If rule.FileSystemRights.HasFlag(FileSystemRights.Read) OrElse
                   rule.FileSystemRights.HasFlag(FileSystemRights.FullControl) Then
                        permissionReport.AppendLine($"Deny rule found for: {rule.IdentityReference}")
                        Return (False, permissionReport.ToString())
                    End If
                End If
            Next

            ' Now check allow rules
            For Each rule As FileSystemAccessRule In accessRules
                ' Every rule is added to the report, matching or not, so the report lists the
                ' whole ACL.
                Dim ruleReport As String = $"Identity: {rule.IdentityReference}" &
                                          $"{Environment.NewLine}Rights: {rule.FileSystemRights}" &
                                          $"{Environment.NewLine}Type: {rule.AccessControlType}" &
                                          $"{Environment.NewLine}Inherited: {rule.IsInherited}"

                permissionReport.AppendLine(ruleReport)
                permissionReport.AppendLine("---")

                ' Check for current user or "Users" group
                If rule.IdentityReference.Value.Contains(currentUser) OrElse
               rule.IdentityReference.Value.Contains("Users") OrElse
               rule.IdentityReference.Value.Contains("Everyone") Then
                    ' A matching allow rule sets the flag, but the loop keeps going so the report
                    ' still gets every remaining rule.
                    If rule.AccessControlType() = AccessControlType.Allow AndAlso
                   (rule.FileSystemRights.HasFlag(FileSystemRights.Read) OrElse
                    rule.FileSystemRights.HasFlag(FileSystemRights.FullControl)) Then
                        hasReadPermission = True
                    End If
                End If
            Next

            Return (hasReadPermission, permissionReport.ToString())

        Catch ex As Exception
            ' Failures such as a missing file or no right to read the ACL give False plus a
            ' message, never an exception.
            Return (False, $"Error analyzing file permissions:{Environment.NewLine}" &
                          $"- File: {filePath}{Environment.NewLine}" &
                          $"- Error: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the file was already writable or its read-only bit was cleared. It returns
    ''' False on failure, after showing a message.
    ''' </summary>
    Public Shared Function MakeFileWritable(ByVal filePath As String) As Boolean
        Try
            Dim currentAttributes As System.IO.FileAttributes = System.IO.File.GetAttributes(filePath)

            ' Check if the file is read-only
            If (currentAttributes And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                ' Remove the read-only attribute
                currentAttributes = currentAttributes And Not System.IO.FileAttributes.ReadOnly
                ' Only ReadOnly is removed and the other bits are kept, so ReadOnly|Archive
                ' becomes Archive.
                System.IO.File.SetAttributes(filePath, currentAttributes)

                ' Verify if the attribute was successfully removed
                If (System.IO.File.GetAttributes(filePath) And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly Then
                    ' Reached when reading the attributes back after SetAttributes still shows
                    ' ReadOnly.
                    MessageBox.Show("Failed to remove read-only attribute.", "Error Message", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Return False
                Else
                    MessageBox.Show("Successfully removed read-only attribute.", "Success Message", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                End If
            End If

            ' Also reached when no change was needed, in which case no message is shown.
            Return True
        Catch ex As UnauthorizedAccessException
            MessageBox.Show($"Access denied when trying to modify file attributes: {ex.Message}", "Security Error")
            Return False
        Catch ex As Exception
            MessageBox.Show($"Error modifying file attributes: {ex.Message}", "Unexpected Error")
            Return False
        End Try
    End Function

End Class
