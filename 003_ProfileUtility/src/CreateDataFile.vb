''' <summary>
''' Names the data-log file of a new log in the folder set in the data-logging setup:
''' "&lt;folder&gt;\&lt;date part&gt;[_&lt;user text&gt;].csv", or "_csv.encrypt" when encryption is on. A name the user typed
''' for this run (PromptUserCkBx) is kept. The folder is created when missing; the file itself is
''' written with its header by the first row (WriteData.CreateCSVfile).
''' </summary>
Public Class CreateDataFile

    Public Shared Sub Save(DataLogSetup As DataLogSetup, ControlMain As Main1, SetupInfoTemp As SetupInfo, DataLogSettingsTemp As DataLogSettings)
        Try
            Dim folder As String = CStr(DataLogSettingsTemp.DataFileFolderPath)
            If String.IsNullOrEmpty(folder) Then folder = DataLogSetup.DataLogPathLbl.Text
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            ' An encrypted log is written as a plain copy in %TEMP%\DataLogTemp until it ends.
            If DataLogSettingsTemp.EncryptCkBx = True Then Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "DataLogTemp"))
            If Not (DataLogSettingsTemp.PromptUserCkBx = True AndAlso ControlMain.DataLogFile <> "") Then
                Dim extension As String = If(DataLogSettingsTemp.EncryptCkBx = True, "_csv.encrypt", ".csv")
                Dim userText As String = If(DataLogSettingsTemp.UserValueChkBx = True AndAlso CStr(DataLogSettingsTemp.UserValueTxBx) <> "", "_" & DataLogSettingsTemp.UserValueTxBx, "")
                ControlMain.DataLogFile = folder & "\" & GetDate.Values(DataLogSettingsTemp, ControlMain, SetupInfoTemp) & userText & extension
            End If
            ' The backup setting names a folder; the backup copy takes the log's file name there. The copy
            ' is written in plain text row by row, so an encrypted log's copy is named ".csv".
            Dim backupFolder As String = CStr(DataLogSettingsTemp.BackUpFile)
            If DataLogSettingsTemp.BackUpCkBx = True AndAlso backupFolder <> "" AndAlso backupFolder <> "None" Then Directory.CreateDirectory(backupFolder)
            ControlMain.BackupPath = If(backupFolder = "" OrElse backupFolder = "None", backupFolder, backupFolder & "\" & Path.GetFileName(ControlMain.DataLogFile).Replace("_csv.encrypt", ".csv"))
        Catch ex As Exception
            MessageBox.Show("Data Log File Error: " & ex.Message)
        End Try
    End Sub

End Class
