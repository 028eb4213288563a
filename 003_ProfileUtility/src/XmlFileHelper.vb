' Writes an object to an XML file through XmlSerializer and reports each failure in a message box
' instead of throwing, so SaveXML only ever returns True or False. SaveXML checks its arguments
' first. VerifyFileAccess then prepares the directory and the file, the object is serialized into
' memory and written in one step, and ValidateXMLFile reparses the stored file. Any failing stage
' ends the call. The private checks return a success flag paired with a message, which SaveXML
' shows. CheckFilePermissions and the serialization diagnosis are separate helpers that return
' text reports; SaveXML does not call them.
Imports System
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Security.Cryptography
Imports System.Xml.Schema
Imports System.Xml.XPath

Public Class XmlFileHelper

    ''' <summary>
    ''' Returns True only after the file exists, is non-empty and parses as XML. Every False result
    ''' has already been shown to the user, so callers need not report it again. objType chooses the
    ''' XmlSerializer, not the runtime type of dataToSerialize.
    ''' </summary>
    Public Shared Function SaveXML(fileName As String, dataToSerialize As Object, objType As Type) As Boolean
        ' Parameter validation
        If String.IsNullOrEmpty(fileName) Then
            ShowDiagnosticMessage("File name cannot be empty or null.", "Parameter Validation Error")
            Return False
        End If

        If dataToSerialize Is Nothing Then
            ShowDiagnosticMessage("Data to serialize cannot be null.", "Parameter Validation Error")
            Return False
        End If

        ' Verify file system access before proceeding
        Dim fileAccessResult = VerifyFileAccess(fileName)
        ' VerifyFileAccess can create the directory and an empty target file, and can clear a
        ' read-only attribute, before any XML is produced.
        If Not fileAccessResult.Item1 Then
            ShowDiagnosticMessage(fileAccessResult.Item2, "File Access Error")
            Return False
        End If

        ' Create new namespace with empty namespace definition
        Dim emptyNamespace = New XmlSerializerNamespaces()
        ' Mapping the empty prefix to the empty namespace keeps the serializer from adding the
        ' xmlns:xsi and xmlns:xsd declarations to the root element.
        emptyNamespace.Add("", "")

        ' Create XmlWriterSettings with more restrictive formatting options
        Dim settings As New XmlWriterSettings() With {
        .Indent = True,
        .NewLineChars = Environment.NewLine,
        .NewLineOnAttributes = False,
        .ConformanceLevel = ConformanceLevel.Document,
        .Encoding = New UTF8Encoding(False),
        .CheckCharacters = False
    }

        Try
            ' Create XmlWriter with Using to ensure proper disposal
            Dim buffer As New MemoryStream()
            ' Serializing into a MemoryStream first means a serialization error returns before the
            ' target file is written. This writer emits UTF-8 without a byte order mark, and with
            ' CheckCharacters off it does not reject characters that are invalid in XML.
            Using writerDeclared As XmlWriter = XmlWriter.Create(buffer, settings)
                Try
                    ' Create XmlSerializer
                    Dim serializer As New XmlSerializer(objType)

                    ' Serialize without the default namespaces
                    serializer.Serialize(writerDeclared, dataToSerialize, emptyNamespace)

                    ' Ensure all data is written to file
                    writerDeclared.Flush()
                Catch ex As InvalidOperationException
                    ' XmlSerializer raises InvalidOperationException both when objType cannot be
                    ' serialized, at construction, and when a member fails during Serialize.
                    ShowDiagnosticMessage(
                    $"Serialization error: Type '{objType.Name}' may not be serializable or contains invalid XML characters. Details: {ex.Message}",
                    "Serialization Error")
                    ' Returning from inside the Using block still disposes the writer.
                    Return False
                Catch ex As XmlException
                    ShowDiagnosticMessage(
                    $"XML formatting error: {ex.Message}{Environment.NewLine}Line: {ex.LineNumber}, Position: {ex.LinePosition}",
                    "XML Error")
                    Return False
                End Try
            End Using
            ' The whole document is written in one call, and buffer.ToArray copies only the bytes
            ' written, not the stream's spare capacity.
            File.WriteAllBytes(fileName, buffer.ToArray())

            ' Verify file exists and isn't empty
            If Not File.Exists(fileName) Then
                ShowDiagnosticMessage("File was not created despite no errors being thrown.", "File Creation Error")
                Return False
            End If

            Dim writtenFile As New FileInfo(fileName)
            ' File.WriteAllBytes replaces an existing file, so a length of zero means this call
            ' wrote nothing, not that old content was left.
            If writtenFile.Length = 0 Then
                ShowDiagnosticMessage("File was created but contains no data.", "File Content Error")
                Return False
            End If

            ' Verify XML validity
            Dim validationResult = ValidateXMLFile(fileName)
            ' The file is read back from disk, so this checks what was stored rather than the
            ' in-memory buffer.
            If Not validationResult.Item1 Then
                ShowDiagnosticMessage(validationResult.Item2, "Validation Error")
                Return False
            End If

            Return True
        Catch ex As IO.IOException
            ' This IOException comes mainly from WriteAllBytes, for example when another process
            ' opened the file after VerifyFileAccess ran.
            ShowDiagnosticMessage(
            $"IO Error while writing file:{Environment.NewLine}" &
            $"- File: {fileName}{Environment.NewLine}" &
            $"- Error: {ex.Message}{Environment.NewLine}" &
            "- File may be in use by another process or disk may be full.",
            "IO Error")
            Return False
        Catch ex As System.Security.SecurityException
            ShowDiagnosticMessage(
            $"Security error while writing file:{Environment.NewLine}" &
            $"- File: {fileName}{Environment.NewLine}" &
            $"- Error: {ex.Message}{Environment.NewLine}" &
            "- Current user may not have required permissions.",
            "Security Error")
            Return False
        Catch ex As Exception
            ' This catch-all also receives UnauthorizedAccessException, which is not an
            ' IOException.
            ShowDiagnosticMessage(
            $"Unexpected error while writing XML file:{Environment.NewLine}" &
            $"- File: {fileName}{Environment.NewLine}" &
            $"- Error Type: {ex.GetType().Name}{Environment.NewLine}" &
            $"- Message: {ex.Message}{Environment.NewLine}" &
            $"- Stack Trace: {ex.StackTrace}",
            "Unknown Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks only that the file is well-formed XML. No schema or DTD validation is done, though a
    ''' DTD in the file is parsed. Character checking is off, as in the writer SaveXML uses, so
    ''' characters that writer let through are not flagged here. Any exception becomes a False
    ''' result carrying its message.
    ''' </summary>
    Private Shared Function ValidateXMLFile(fileName As String) As (Boolean, String)
        Try
            Dim settings As New XmlReaderSettings()
            settings.ValidationType = ValidationType.None
            settings.ValidationFlags = Schema.XmlSchemaValidationFlags.None
            settings.DtdProcessing = DtdProcessing.Parse
            settings.CheckCharacters = False
            settings.ConformanceLevel = ConformanceLevel.Auto

            Using fileStream As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                Using reader As XmlReader = XmlReader.Create(fileStream, settings)
                    Dim doc As New XmlDocument()
                    doc.Load(reader)
                End Using
            End Using

            Return (True, "Validation successful")
        Catch ex As XmlException
            Return (False,
                    $"XML validation error at line {ex.LineNumber}, position {ex.LinePosition}:{Environment.NewLine}{ex.Message}")
        Catch ex As Exception
            Return (False, $"Unexpected validation error: {ex.Message}")
        End Try
    End Function

    ''' <summary>
    ''' Runs its checks in order: directory, free space, read-only attribute, exclusive lock, then
    ''' write access. The first failure returns False with a message for SaveXML to show. It has
    ''' side effects: it may create the directory, clear the read-only bit and, through
    ''' OpenOrCreate, leave an empty file where none existed.
    ''' </summary>
    Private Shared Function VerifyFileAccess(fileName As String) As (Boolean, String)
        Try
            ' Get the directory path
            Dim directoryPath As String = Path.GetDirectoryName(fileName)

            ' Verify the directory exists
            If String.IsNullOrEmpty(directoryPath) Then
                ' A bare name such as data.xml yields an empty directory part, so a name without a
                ' folder is rejected here.
                Return (False, "Invalid file path: Directory path cannot be extracted")
            End If

            If Not Directory.Exists(directoryPath) Then
                Try
                    ' CreateDirectory creates every missing level of the path, not just the last
                    ' folder.
                    Directory.CreateDirectory(directoryPath)
                Catch ex As Exception
                    Return (False, $"Failed to create directory:{Environment.NewLine}" &
                            $"- Path: {directoryPath}{Environment.NewLine}" &
                            $"- Error: {ex.Message}")
                End Try
            End If

            ' Check disk space
            Dim rootPath As String = Path.GetPathRoot(Path.GetFullPath(fileName))
            ' The limit is 1024 * 1024 = 1,048,576 bytes. The message shows MB to two decimals,
            ' e.g. 524,288 free bytes shows 0.50MB. A relative path is resolved to its full path;
            ' a network share root is not accepted by DriveInfo, so the check is skipped there.
            If Not rootPath.StartsWith("\\") Then
                Dim drive As New DriveInfo(rootPath)
                If drive.AvailableFreeSpace < 1024 * 1024 Then ' Less than 1MB
                    Return (False, $"Insufficient disk space:{Environment.NewLine}" &
                            $"- Drive: {drive.Name}{Environment.NewLine}" &
                            $"- Available Space: {(drive.AvailableFreeSpace / 1024 / 1024):N2}MB")
                End If
            End If

            ' If file exists, check if it's not locked
            If File.Exists(fileName) Then
                ' Check for read-only attribute and remove if present
                Dim currentAttributes = File.GetAttributes(fileName)
                ' The read-only bit is cleared and the user is told, so a read-only file gets
                ' overwritten rather than refused. Only UnauthorizedAccessException becomes a
                ' False result here; other failures reach the outer catch.
                If (currentAttributes And FileAttributes.ReadOnly) = FileAttributes.ReadOnly Then
                    Try
                        File.SetAttributes(fileName, currentAttributes And Not FileAttributes.ReadOnly)
                        ShowDiagnosticMessage("Successfully removed read-only attribute from file.",
                                              "Attribute Modified")
                    Catch ex As UnauthorizedAccessException
                        Return (False, $"Cannot modify read-only attribute:{Environment.NewLine}" &
                                $"- File: {fileName}{Environment.NewLine}" &
                                $"- Current Attributes: {currentAttributes}")
                    End Try
                End If

                ' Try to open the file exclusively to check for locks
                Try
                    ' FileShare.None fails with IOException while any other handle is open on the
                    ' file. The stream closes at once, so this reflects only this moment; another
                    ' process can still open the file before SaveXML writes.
                    Using fs As New FileStream(fileName, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
                        ' Just testing if we can get exclusive access
                    End Using
                Catch ex As IO.IOException
                    Return (False, $"File is locked or in use by another process:{Environment.NewLine}" &
                            $"- File: {fileName}")
                End Try
            End If

            ' Test write access by creating and immediately disposing a FileStream
            Try
                ' OpenOrCreate creates the file when it is missing, so from here a new target
                ' exists, zero bytes long, even if serialization later fails.
                Using fs As New FileStream(fileName, FileMode.OpenOrCreate, FileAccess.ReadWrite)
                    If Not fs.CanWrite Then
                        Return (False,
                                $"Stream indicates file is not writable:{Environment.NewLine}" &
                                $"- File: {fileName}")
                    End If
                End Using
            Catch ex As Exception
                Return (False, $"Failed to verify write access:{Environment.NewLine}" &
                        $"- File: {fileName}{Environment.NewLine}" &
                        $"- Error: {ex.Message}")
            End Try

            Return (True, "File access verified successfully")
        Catch ex As Exception
            ' Catches what the inner blocks do not handle, such as an ArgumentException from
            ' GetFullPath or DriveInfo for a malformed path.
            Return (False, $"Unexpected error during file access verification:{Environment.NewLine}" &
                    $"- File: {fileName}{Environment.NewLine}" &
                    $"- Error Type: {ex.GetType().Name}{Environment.NewLine}" &
                    $"- Message: {ex.Message}")
        End Try
    End Function

    ' Helper method for consistent message display
    Private Shared Sub ShowDiagnosticMessage(message As String, title As String)
        ' Every message, errors included, uses the Information icon and a single OK button.
        ' DefaultDesktopOnly shows the box on the active desktop without an owner window.
        MessageBox.Show(
        message,
        title,
        MessageBoxButtons.OK,
        MessageBoxIcon.Information,
        MessageBoxDefaultButton.Button1,
        MessageBoxOptions.DefaultDesktopOnly)
    End Sub

    ' Enhanced permission check helper
    Public Shared Function CheckFilePermissions(filePath As String) As (Boolean, String)
        ' Result is True when some Allow rule grants Write to a matching identity and no Deny
        ' rule for a matching identity denies any Write right.
        Try
            ' Get the access control list (ACL) for the file
            Dim acl = System.IO.File.GetAccessControl(filePath).GetAccessRules(True, True,
                                                                                GetType(System.Security.Principal.NTAccount))
            ' Only the bare user name is taken, so a rule identity that carries a domain or
            ' machine prefix is matched by the EndsWith test below.
            Dim currentUser = Environment.UserName
            Dim hasWriteAccess = False
            Dim hasWriteDeny = False
            Dim details As New List(Of String)()

            ' Build a detailed report of permissions
            Dim report As New Text.StringBuilder()
            report.AppendLine($"File Permission Analysis for: {filePath}")
            report.AppendLine($"Current User: {currentUser}")
            report.AppendLine("-----------------------------------")

            For Each rule As System.Security.AccessControl.FileSystemAccessRule In acl
                Dim ruleInfo = $"Identity: {rule.IdentityReference}" &
                           $"{Environment.NewLine}Rights: {rule.FileSystemRights}" &
                           $"{Environment.NewLine}Type: {rule.AccessControlType}" &
                           $"{Environment.NewLine}Inherited: {rule.IsInherited}"
                details.Add(ruleInfo)

                ' Check for relevant permissions
                Dim identityName = rule.IdentityReference.Value
                ' For a user named operator, identities "operator" and "PC1\operator" match
                ' case-insensitively. Any identity containing "Users" or "Everyone" also matches,
                ' and that Contains test is case-sensitive.
                If String.Equals(identityName, currentUser, StringComparison.OrdinalIgnoreCase) OrElse
               identityName.EndsWith("\" & currentUser, StringComparison.OrdinalIgnoreCase) OrElse
               rule.IdentityReference.Value.Contains("Users") OrElse
               rule.IdentityReference.Value.Contains("Everyone") Then

                    ' A Deny rule counts when it shares any bit with Write, which combines several
                    ' rights such as write data and append data, so denying just one of them is
                    ' enough.
                    If rule.AccessControlType = System.Security.AccessControl.AccessControlType.Deny AndAlso
                   (rule.FileSystemRights And System.Security.AccessControl.FileSystemRights.Write) <> 0 Then
                        hasWriteDeny = True
                        report.AppendLine("Write access denied through: " & rule.IdentityReference.Value)
                    End If

                    ' HasFlag needs every bit of Write, so an Allow rule granting only part of it,
                    ' such as write data alone, does not set hasWriteAccess.
                    If rule.FileSystemRights.HasFlag(System.Security.AccessControl.FileSystemRights.Write) AndAlso
                   rule.AccessControlType = System.Security.AccessControl.AccessControlType.Allow Then
                        hasWriteAccess = True
                        report.AppendLine("Write access granted through: " & rule.IdentityReference.Value)
                    End If
                End If
            Next

            report.AppendLine("-----------------------------------")
            report.AppendLine("Detailed Permissions:")
            report.AppendLine(String.Join(Environment.NewLine & "---" & Environment.NewLine, details))

            ' With no matching Allow rule the result is False even if nothing denies; the report
            ' text is returned either way.
            Return (hasWriteAccess AndAlso Not hasWriteDeny, report.ToString())
        Catch ex As Exception
            ' GetAccessControl fails for a missing file or an unreadable ACL, and that error
            ' becomes a False result.
            Return (False, $"Error analyzing file permissions:{Environment.NewLine}" &
                    $"- File: {filePath}{Environment.NewLine}" &
                    $"- Error: {ex.Message}")
        End Try
    End Function

    ' Enhanced serialization diagnostic helper
    Private Shared Function DiagnoseXmlSerializationIssues(data As Object, objType As Type) As String
        Try
            ' Create a test file
            Dim filename = Path.GetTempFileName()

            ' Try to write XML with detailed error capture
            Try
                ' CheckCharacters is on here, unlike in SaveXML, so characters invalid in XML make
                ' this write fail instead of being written.
                Dim settings As New XmlWriterSettings() With {
                .CheckCharacters = True,
                .ConformanceLevel = ConformanceLevel.Document,
                .Indent = True
            }

                Using writer As XmlWriter = XmlWriter.Create(filename, settings)
                    Try
                        ' Use the objType parameter instead of trying to get type from the data object
                        Dim serializer As New XmlSerializer(objType)
                        ' Unlike SaveXML, this call keeps the serializer's default namespace
                        ' declarations.
                        serializer.Serialize(writer, data)
                    Catch ex As InvalidOperationException
                        ' This Return leaves through the Finally below, so the temp file is still
                        ' deleted.
                        Return $"Serialization Error: {ex.Message}" & vbCrLf &
                       "Possible causes:" & vbCrLf &
                       "- Non-public properties or fields" & vbCrLf &
                       "- Missing default constructor" & vbCrLf &
                       "- Circular references in object graph"
                    Catch ex As XmlException
                        Return $"XML Format Error at line {ex.LineNumber}, position {ex.LinePosition}:" & vbCrLf &
                       ex.Message & vbCrLf &
                       "Check for invalid characters or malformed XML"
                    End Try
                End Using

                ' Try to read back the file
                Using stream As New FileStream(filename, FileMode.Open, FileAccess.Read)
                    ' A parse failure while reading back reaches the outer catch and is reported
                    ' as an unexpected error.
                    Dim doc As New XmlDocument()
                    doc.Load(stream)
                End Using

                Return "XML appears valid. Check the generated file for details."
            Finally
                ' Runs after each return path. Path.GetTempFileName already created the file, so
                ' it exists here even if serialization failed early.
                If File.Exists(filename) Then
                    File.Delete(filename)
                End If
            End Try
        Catch ex As Exception
            Return $"Unexpected error during XML diagnosis: {ex.Message}"
        End Try
    End Function

    'Test function to use the diagnostic
    Public Sub TestXmlSerialization(data As Object)
        ' data must not be Nothing, since the serializer type is taken from its runtime type.
        Dim testResult = DiagnoseXmlSerializationIssues(data, data.GetType())
        MessageBox.Show(testResult, "XML Diagnosis Results")
    End Sub

End Class
