''' <summary>
''' Records audit events when auditing is switched on. Each event becomes a row in the on-screen
''' audit grid and is also appended to a dated audit CSV that is kept encrypted on disk. Controller
''' and SystemExit follow the same steps: take the user name from the login label, optionally ask
''' for a comment, add the grid row, decrypt the existing file to a plain CSV, append header and
''' data rows through WriteData.CreateAuditfile, then encrypt again and mark the result against
''' deletion. Both depend on shared MainStartup state being set up beforehand: the folder, file
''' name, password, stream fields and the rows built by Build. SaveToCSV separately exports any grid
''' to a CSV file the user picks.
''' </summary>
Public Class AddAudit

    ''' <summary>
    ''' Logs one change event with its description and old and new values. SetupInfoTemp supplies
    ''' the F4tName column when it is not Nothing, and DatalogSettingsTemp is passed straight to
    ''' CreateAuditfile. Any exception ends in a message box and is not rethrown, so the caller
    ''' carries on even when the record is lost.
    ''' </summary>
    Public Shared Sub Controller(ControlMain As Main1, OldValue As String, NewValue As String, Description As String, SetupInfoTemp As SetupInfo, DatalogSettingsTemp As DataLogSettings)
        Try
            If MainStartup.Menus.AuditEnableCkBx = True Then
                'write to audit grid
                Dim UniversalT As String = DateTimeOffset.Now.ToString()
                ' Define the search string ": "
                Dim searchString As String = ": "
                ' Find the index where the search string starts in the text
                Dim startIndex As Integer = MainStartup.UserLoginLbl.Text.IndexOf(searchString)
                ' The user name is whatever follows the first ": " in the login label. For
                ' example, "Logged in: operator" gives "operator"; a label without ": " gives an
                ' empty name.
                Dim result As String = ""
                ' If the search string is found, extract the substring from the end of the search string
                If startIndex >= 0 Then
                    result = MainStartup.UserLoginLbl.Text.Substring(startIndex + searchString.Length)
                End If
                Dim Comment As String = ""
                ' The comment dialog is modal, so saving waits for the user. The text is read
                ' before Dispose because the form is released afterwards.
                If MainStartup.Menus.AuditCommentCkBx = True Then
                    AuditComment.TopMost = True
                    AuditComment.ShowDialog()
                    Comment = AuditComment.CommentTxBx.Text
                    AuditComment.Dispose()
                End If
                ' Insert the audit trail
                If SetupInfoTemp IsNot Nothing Then ' Check if the object is not null
                    ' Column order is timestamp, user, the fixed source "System", description, old
                    ' value, new value, comment, setup name and an empty last column.
                    Dim row As String() = New String() {UniversalT, result, "System", Description, OldValue, NewValue, Comment, SetupInfoTemp.F4tName, ""}
                    AuditTrail.AuditGridView.Rows.Add(row)
                Else
                    Dim row As String() = New String() {UniversalT, result, "System", Description, OldValue, NewValue, Comment, "", ""}
                    AuditTrail.AuditGridView.Rows.Add(row)
                End If
                'write audit trail to csv file
                Dim Path As String = ""
                Dim currentFolder As String = ""
                Dim currentDate As Date = Date.Now
                Dim auditCurrentFile As String = ""
                ' The standard "M" pattern is month and day in the current culture, so the file
                ' name changes each day. It is followed by the four-digit year, two spaces and the
                ' fixed suffix.
                auditCurrentFile = currentDate.ToString("M") + " " + currentDate.ToString("yyyy") & "  " & "Audit Trail_csv.encrypt"
                currentFolder = MainStartup.AuditFolderPath
                If Not System.IO.Directory.Exists(currentFolder) Then
                    System.IO.Directory.CreateDirectory(currentFolder)
                End If
                If auditCurrentFile IsNot MainStartup.AuditFileName Then
                    MainStartup.AuditFileName = auditCurrentFile
                End If
                Path = currentFolder & "\" & MainStartup.AuditFileName
                ' Build fills MainStartup.AuditHeaderRow and AuditDataRow, which CreateAuditfile
                ' reads below. The data row is reset first so Build.AuditDataRow starts from an
                ' empty string.
                Build.AuditHeaderRow()
                MainStartup.AuditDataRow = ""
                Build.AuditDataRow()
                'decrypt file
                If IO.File.Exists(Path) Then
                    ' The plain CSV is written next to the encrypted file under the same name,
                    ' with "_csv.encrypt" replaced by ".csv". The key and IV are both derived from
                    ' the audit password, so the same password must be used for encryption below.
                    Dim OutputFile As String = Path.Replace("_csv.encrypt", ".csv")
                    Dim AesKey = Profile.Utility.Key.CreateKey(MainStartup.AuditPassword)
                    Dim AesIV = Profile.Utility.IVector.CreateIV(MainStartup.AuditPassword)
                    Security.AuditEncryptOrDecryptFile(Path, OutputFile, AesKey, AesIV, Security.CryptoAction.ActionDecrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
                End If
                ' From here Path names the plain CSV, even when no encrypted file existed to
                ' decrypt.
                Path = Path.Replace("_csv.encrypt", ".csv")
                'write audit trail
                WriteData.CreateAuditfile("None", Path, MainStartup.AuditHeaderRow, MainStartup.AuditDataRow, DatalogSettingsTemp)
                'encrypt file
                ' Set the file open-password, get the path and generate the encrypted file path
                Dim Pswd As String = MainStartup.AuditPassword
                Dim csvPath = Path
                Dim strOutFile As String = ""
                Dim FileName As String = ""
                Dim strDlgTitle As String = ""
                Dim SlashPos As Integer = 0
                Dim IndexPos As Integer = 0
                ' Finds the last backslash in the path. For "C:\Audit\x.csv" the slashes are at 2
                ' and 8, so SlashPos ends at 8 and FileName becomes "x.csv".
                While (csvPath.IndexOf(("\"c), IndexPos) <> -1)
                    SlashPos = csvPath.IndexOf("\"c, IndexPos)
                    IndexPos = SlashPos + 1
                End While
                FileName = csvPath.Substring(SlashPos + 1)
                strDlgTitle = csvPath.Substring(0, SlashPos + 1)
                ' Turning dots into underscores rebuilds the encrypted name. "x.csv" becomes
                ' "x_csv", and adding ".encrypt" gives the "_csv.encrypt" name that the next call
                ' decrypts.
                FileName = FileName.Replace("."c, "_"c)
                strOutFile = currentFolder & "\" & FileName & ".encrypt"
                'passing leave path
                MainStartup.strFileToEncrypt = strOutFile
                Dim AesKey2 = Profile.Utility.Key.CreateKey(Pswd)
                Dim AesIV2 = Profile.Utility.IVector.CreateIV(Pswd)
                Security.AuditEncryptOrDecryptFile(Path, strOutFile, AesKey2, AesIV2, Security.CryptoAction.ActionEncrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
                ' Deletion protection is applied to the encrypted output after every write.
                Permission.PreventDelete(strOutFile)
                ' When auto logout is enabled, recording an audit event resets its idle counter to
                ' zero.
                If MainStartup.Menus.AutoLogoutCkBx = True Then
                    MainStartup.AutoLogoutTime = 0
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("The audit record could not be saved. " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Records a software-exit event with blank old and new values, following the same steps as
    ''' Controller. If no encrypted file exists yet for the current name, only the grid row is added
    ''' and nothing is written to disk. No data-log settings are passed to CreateAuditfile.
    ''' </summary>
    Public Shared Sub SystemExit()
        Try
            If MainStartup.Menus.AuditEnableCkBx = True Then
                'write to audit grid
                Dim UniversalT As String = DateTimeOffset.Now.ToString()
                ' Define the search string ": "
                Dim searchString As String = ": "
                ' Find the index where the search string starts in the text
                Dim startIndex As Integer = MainStartup.UserLoginLbl.Text.IndexOf(searchString)
                Dim result As String = ""
                ' If the search string is found, extract the substring from the end of the search string
                If startIndex >= 0 Then
                    result = MainStartup.UserLoginLbl.Text.Substring(startIndex + searchString.Length)
                End If
                Dim Comment As String = ""
                If MainStartup.Menus.AuditCommentCkBx = True Then
                    AuditComment.TopMost = True
                    AuditComment.ShowDialog()
                    Comment = AuditComment.CommentTxBx.Text
                    AuditComment.Dispose()
                End If
                ' Insert the audit trail
                Dim row As String() = New String() {UniversalT, result, "System", "ProcessView Software Exit", " ", " ", Comment, "", ""}
                AuditTrail.AuditGridView.Rows.Add(row)
                'write audit trail to csv file
                Dim Path As String = ""
                Dim currentFolder As String = ""
                Dim currentDate As Date = Date.Now
                Dim auditCurrentFile As String = ""
                auditCurrentFile = currentDate.ToString("M") + " " + currentDate.ToString("yyyy") & "  " & "Audit Trail_csv.encrypt"
                currentFolder = MainStartup.AuditFolderPath
                If Not System.IO.Directory.Exists(currentFolder) Then
                    System.IO.Directory.CreateDirectory(currentFolder)
                End If
                If auditCurrentFile IsNot MainStartup.AuditFileName Then
                    MainStartup.AuditFileName = auditCurrentFile
                End If
                Path = currentFolder & "\" & MainStartup.AuditFileName
                Build.AuditHeaderRow()
                MainStartup.AuditDataRow = ""
                Build.AuditDataRow()
                'decrypt file
                If IO.File.Exists(Path) Then
                    Dim OutputFile As String = Path.Replace("_csv.encrypt", ".csv")
                    Dim AesKey = Profile.Utility.Key.CreateKey(MainStartup.AuditPassword)
                    Dim AesIV = Profile.Utility.IVector.CreateIV(MainStartup.AuditPassword)
                    Security.AuditEncryptOrDecryptFile(Path, OutputFile, AesKey, AesIV, Security.CryptoAction.ActionDecrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
                Else
                    ' Returning here skips writing and encrypting, but the grid row added above
                    ' stays.
                    Exit Sub
                End If
                Path = Path.Replace("_csv.encrypt", ".csv")
                'write audit trail
                WriteData.CreateAuditfile("None", Path, MainStartup.AuditHeaderRow, MainStartup.AuditDataRow, Nothing)
                'encrypt file 
                ' Set the file open-password, get the path and generate the encrypted file path
                Dim Pswd As String = MainStartup.AuditPassword
                Dim csvPath = Path
                Dim strOutFile As String = ""
                Dim FileName As String = ""
                Dim strDlgTitle As String = ""
                Dim SlashPos As Integer = 0
                Dim IndexPos As Integer = 0
                While (csvPath.IndexOf(("\"c), IndexPos) <> -1)
                    SlashPos = csvPath.IndexOf("\"c, IndexPos)
                    IndexPos = SlashPos + 1
                End While
                FileName = csvPath.Substring(SlashPos + 1)
                strDlgTitle = csvPath.Substring(0, SlashPos + 1)
                FileName = FileName.Replace("."c, "_"c)
                strOutFile = currentFolder & "\" & FileName & ".encrypt"
                'passing leave path
                MainStartup.strFileToEncrypt = strOutFile
                Dim AesKey2 = Profile.Utility.Key.CreateKey(Pswd)
                Dim AesIV2 = Profile.Utility.IVector.CreateIV(Pswd)
                Security.AuditEncryptOrDecryptFile(Path, strOutFile, AesKey2, AesIV2, Security.CryptoAction.ActionEncrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
                Permission.PreventDelete(strOutFile)
                If MainStartup.Menus.AutoLogoutCkBx = True Then
                    MainStartup.AutoLogoutTime = 0
                End If
            End If
        Catch ex As Exception
            ' As in Controller, failures are reported in a message box and not propagated.
            MessageBox.Show("The exit audit record could not be saved. " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports every row and column of DGV to a UTF-8 CSV file at the path chosen in a save dialog,
    ''' with column names as the first line.
    ''' </summary>
    Public Shared Sub SaveToCSV(DGV As DataGridView)
        Dim Save_csv As New SaveFileDialog
        Try
            Dim fileName As String = ""
            Save_csv.Filter = "CSV (*.csv)|*.csv"
            Save_csv.FileName = "Output.csv"
            Dim result As DialogResult = Save_csv.ShowDialog()

            ' On cancel, the dialog is disposed and nothing is written.
            If (result = Windows.Forms.DialogResult.OK) Then
                MessageBox.Show("Data will be exported and you will be notified when it is ready.")
            Else
                Save_csv.Dispose()
                Exit Sub
            End If
            If System.IO.File.Exists(fileName) Then
                Try
                    System.IO.File.Delete(fileName)
                Catch ex As System.IO.IOException
                    MessageBox.Show("It wasn't possible to write the data to the disk." + ex.Message)
                End Try
            End If

            Dim columnCount As Integer = DGV.ColumnCount
            Dim columnNames As String = ""
            ' A VB array bound is the upper index, so this holds RowCount + 1 lines. Index 0 is
            ' the header and indexes 1 to RowCount hold the grid rows.
            Dim output(DGV.RowCount) As String
            For i As Integer = 0 To columnCount - 1
                ' Every name, and every cell below, is followed by a comma, so each line ends with
                ' a trailing comma.
                columnNames &= DGV.Columns.Item(i).Name.ToString & ","
            Next
            output(0) &= columnNames

            For i As Integer = 1 To DGV.RowCount
                For j As Integer = 0 To columnCount - 1
                    Dim cellText As String = Convert.ToString(DGV.Rows(i - 1).Cells(j).Value)
                    ' Values containing a comma or quote are wrapped in quotes with inner quotes
                    ' doubled. For example, 5" pipe is written as "5"" pipe".
                    If cellText.Contains(",") Or cellText.Contains("""") Then cellText = """" & cellText.Replace("""", """""") & """"
                    output(i) &= cellText & ","
                Next
            Next

            ' WriteAllLines replaces any existing file at the chosen path. Encoding.UTF8 writes a
            ' byte order mark first.
            System.IO.File.WriteAllLines(Save_csv.FileName, output, System.Text.Encoding.UTF8)
            MessageBox.Show("Your file was generated and its ready for use.")
            Save_csv.Dispose()
        Catch ex As Exception
            ' The dialog is disposed on the error path as well as on the success and cancel paths.
            MessageBox.Show("It wasn't possible to write the data to the disk." + ex.Message)
            Save_csv.Dispose()
        End Try

    End Sub


End Class
