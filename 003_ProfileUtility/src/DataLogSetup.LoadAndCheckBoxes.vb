Partial Public Class DataLogSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks this controller's objects from the form title, fills the dialog from its settings
    ''' (SettingsRead leaves out the file list, the folders and the badge colour, so they are set
    ''' here) and only then sets IsLoaded, so the handlers ignore the changes made while loading.
    ''' </summary>
    Private Sub DataLogSetup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, Me, Limit1, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            SaveDataLog.SettingsRead(Me, DataLogSettingsTemp)
            For n = 0 To 8
                If CStr(CallByName(DataLogSettingsTemp, "ListBx" & n + 1, CallType.Get)) <> "" Then
                    FileListView.Items(n).Text = CallByName(DataLogSettingsTemp, "ListBx" & n + 1, CallType.Get)
                    FileListView.Items(n).Checked = CBool(CallByName(DataLogSettingsTemp, "ListCkBx" & n + 1, CallType.Get))
                End If
            Next
            If DataLogSettingsTemp.FileFormat IsNot Nothing AndAlso DataLogSettingsTemp.FileFormat <> "" Then FileFormat = DataLogSettingsTemp.FileFormat
            If DataLogSettingsTemp.GraphFolderPath IsNot Nothing Then PDFPathLbl.Text = DataLogSettingsTemp.GraphFolderPath
            If DataLogSettingsTemp.BackUpFile IsNot Nothing AndAlso DataLogSettingsTemp.BackUpFile <> "" Then BackupFileLbl.Text = DataLogSettingsTemp.BackUpFile
            If DataLogSettingsTemp.DataFileFolderPath IsNot Nothing AndAlso DataLogSettingsTemp.DataFileFolderPath <> "None" Then DataLogPathLbl.Text = DataLogSettingsTemp.DataFileFolderPath
            If DataLogSettingsTemp.BadgeColor IsNot Nothing AndAlso DataLogSettingsTemp.BadgeColor <> "" Then PenColorBtn1.BackColor = Color.FromArgb(CInt(DataLogSettingsTemp.BadgeColor))
            EncrptEnable = EncryptCkBx.Checked
        Catch
        End Try
        IsLoaded = True
    End Sub

    ''' <summary>
    ''' Takes a new log interval from the keypad; the units handler then checks it and sets the
    ''' data timer. A cancelled keypad (empty display) changes nothing.
    ''' </summary>
    Private Sub DataIntervalBtn_Click(sender As Object, e As EventArgs) Handles DataIntervalBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Keyboard1.Display1.Text <> "" Then
            LogIntervalValue.Text = Keyboard1.Display1.Text
            UnitsCmboBx_SelectedIndexChanged(sender, e)
        End If
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses the data log folder. Return copies the label into the settings and the main form.
    ''' </summary>
    Private Sub FileLocationBtn_Click(sender As Object, e As EventArgs) Handles FileLocationBtn.Click
        If DataLogPathLbl.Text <> "File Path" Then FolderBrowserDialog1.SelectedPath = DataLogPathLbl.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataLogPathLbl.Text = FolderBrowserDialog1.SelectedPath
            DataLogSettingsTemp.DataFileFolderPath = DataLogPathLbl.Text
        End If
    End Sub

    ''' <summary>
    ''' Chooses the backup folder (the "Change File Backup Location" button).
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If BackupFileLbl.Text <> "File Path" Then FolderBrowserDialog1.SelectedPath = BackupFileLbl.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BackupFileLbl.Text = FolderBrowserDialog1.SelectedPath
            DataLogSettingsTemp.BackUpFile = BackupFileLbl.Text
        End If
    End Sub

    Private Sub BackupCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles BackupCkBx.CheckedChanged
        If IsLoaded Then DataLogSettingsTemp.BackUpCkBx = BackupCkBx.Checked
    End Sub

    Private Sub DataLogProfCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles DataLogProfCkBx.CheckedChanged
        If IsLoaded Then DataLogSettingsTemp.DataLogProfCkBx = DataLogProfCkBx.Checked
    End Sub

    Private Sub PermissionCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PermissionCkBx.CheckedChanged
        If IsLoaded Then DataLogSettingsTemp.PermissionCkBx = PermissionCkBx.Checked
    End Sub

    Private Sub PowerOnChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles PowerOnChkBx.CheckedChanged
        If IsLoaded Then DataLogSettingsTemp.PowerOnChkBx = PowerOnChkBx.Checked
    End Sub

    ''' <summary>
    ''' Ticking asks for the FTP site details; FTPLogin clears the box again when they are incomplete.
    ''' </summary>
    Private Sub FTPChkBx_CheckedChanged(sender As Object, e As EventArgs) Handles FTPChkBx.CheckedChanged
        If IsLoaded Then
            DataLogSettingsTemp.FTPChkBx = FTPChkBx.Checked
            If FTPChkBx.Checked Then
                Using FTP As New FTPLogin With {.Text = "FTP Login Information " & SetupInfoTemp.F4tNumber}
                    FTP.ShowDialog()
                End Using
                DataLogSettingsTemp.FTPChkBx = FTPChkBx.Checked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ticking turns encryption on and asks for its password ("Password N" picks this channel);
    ''' Cancel there turns EncrptEnable off again.
    ''' </summary>
    Private Sub EncryptCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles EncryptCkBx.CheckedChanged
        If IsLoaded Then
            EncrptEnable = EncryptCkBx.Checked
            If EncryptCkBx.Checked Then
                Using PW As New EncryptPW With {.Text = "Password " & SetupInfoTemp.F4tNumber}
                    PW.ShowDialog()
                End Using
                EncryptCkBx.Checked = EncrptEnable
            End If
            DataLogSettingsTemp.EncryptCkBx = EncryptCkBx.Checked
        End If
    End Sub

    ''' <summary>
    ''' The user value is part of the file name, so the preview is rebuilt.
    ''' </summary>
    Private Sub UserValueChkbx_CheckedChanged(sender As Object, e As EventArgs) Handles UserValueChkbx.CheckedChanged, UserValueTxBx.TextChanged
        If IsLoaded Then
            FileListView_ItemChecked(sender, Nothing)
            DataLogSettingsTemp.UserValueChkBx = UserValueChkbx.Checked
            DataLogSettingsTemp.UserValueTxBx = UserValueTxBx.Text
        End If
    End Sub

End Class
