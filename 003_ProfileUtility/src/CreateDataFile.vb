''' <summary>
''' Names the data-log file of a new log in the folder set in the data-logging setup:
''' "&lt;folder&gt;\&lt;date part&gt;.csv", or "_csv.encrypt" when encryption is on. A name the user typed
''' for this run (PromptUserCkBx) is kept. The folder is created when missing; the file itself is
''' written with its header by the first row (WriteData.CreateCSVfile).
''' </summary>
Public Class CreateDataFile

    Public Shared Sub Save(DataLogSetup As DataLogSetup, ControlMain As Main1, SetupInfoTemp As SetupInfo, DataLogSettingsTemp As DataLogSettings)
        Try
            Dim folder As String = CStr(DataLogSettingsTemp.DataFileFolderPath)
            If String.IsNullOrEmpty(folder) Then folder = DataLogSetup.DataLogPathLbl.Text
            If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
            If Not (DataLogSettingsTemp.PromptUserCkBx = True AndAlso ControlMain.DataLogFile <> "") Then
                Dim extension As String = If(DataLogSettingsTemp.EncryptCkBx = True, "_csv.encrypt", ".csv")
                ControlMain.DataLogFile = folder & "\" & GetDate.Values(DataLogSettingsTemp, ControlMain, SetupInfoTemp) & extension
            End If
            ControlMain.BackupPath = CStr(DataLogSettingsTemp.BackUpFile)
        Catch ex As Exception
            MessageBox.Show("Data Log File Error: " & ex.Message)
        End Try
    End Sub

End Class
