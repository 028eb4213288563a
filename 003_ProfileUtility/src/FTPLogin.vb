' Collects FTP site, user name, password and port in a topmost dialog and keeps them in the shared
' Menus settings object. On load, saved values from Menus fill the text boxes, with the stored
' password first passed through Decrypt.EncryptText. On Return, the entries go back into Menus and
' the settings are saved as XML under the common application data folder. If site, user name or
' password is blank, the FTP checkbox on an open data log setup form is cleared, and the dialog
' then closes.
Imports AxMBAXPLib
Imports System.IO

Public Class FTPLogin
    ''' <summary>
    ''' These form references are passed to SelectForm.Used at load, and DataLogSetup is read again
    ''' on Return.
    ''' </summary>
    Private ComPort As New AxMbaxp()
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private SetupEdit As SetupEdit
    Private FileName As String = ""
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr

    Private folderPath As String = ""
    Private fullpath As String = ""
    ''' <summary>
    ''' Copies of the text boxes taken on Return; FTPPort decides whether a port is added to the
    ''' stored site.
    ''' </summary>
    Private FTPPassword, FTPUserName, FTPSite, FTPPort As String


    Private Sub FTPLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms,
                        ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Me.TopMost = True

        ' An empty saved value leaves the text box as the designer set it.
        If Menus.FTPSite <> "" Then
            FTPSiteTxBx.Text = Menus.FTPSite
        End If

        If Menus.FTPUserName <> "" Then
            FTPUserNameTxBx.Text = Menus.FTPUserName
        End If

        If Menus.FTPPW <> "" Then
            FTPPasswordTxBx.Text = Decrypt.EncryptText(Menus.FTPPW)
        End If

    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        ' Shadows the FileName field, so the settings always go to this file.
        Dim FileName As String = "SettingsF4TM.XML"

        FTPPassword = FTPPasswordTxBx.Text
        FTPUserName = FTPUserNameTxBx.Text
        FTPSite = FTPSiteTxBx.Text
        FTPPort = PortTxBx.Text

        Try
            ' Path.Combine only builds the path, for example
            ' CommonApplicationData\ProcessView\Settings\SettingsF4TM.XML, and it creates no
            ' folder.
            folderPath = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            fullpath = System.IO.Path.Combine(folderPath, FileName)


            ' The FTP password stays encrypted, in the file and in memory (it is decrypted where it
            ' is used). The audit password is encrypted only around the save, because the whole
            ' Menus object is serialized; the decrypt call below restores it in memory.
            Menus.FTPPW = FTPPasswordTxBx.Text
            Menus.FTPPW = Encrypt.PlainText(Menus.FTPPW)

            Menus.AuditPassword = Encrypt.PlainText(Menus.AuditPassword)

            ' With site host and port 2121, the site is stored as host:2121. With port 21, a blank
            ' port, or a site already ending in :2121, the site is stored as typed.
            Menus.FTPUserName = FTPUserNameTxBx.Text

            ' A port other than FTP's 21 goes with the site into the upload's address (site:port).
            Menus.FTPSite = FTPSiteTxBx.Text & If(FTPPort <> "21" AndAlso FTPPort <> "" AndAlso Not FTPSiteTxBx.Text.EndsWith(":" & FTPPort), ":" & FTPPort, "")

            ' A False result only shows a message. The decrypt step still runs, and the dialog
            ' still closes.
            If XmlFileHelper.SaveXML(fullpath, Menus, GetType(MenuMgr)) = False Then MessageBox.Show("Save XML File Error")

            Menus.AuditPassword = Decrypt.EncryptText(Menus.AuditPassword)
        Catch ex As Exception
            ' Any exception in the block ends up here, not only a folder error.
            MessageBox.Show("Directory Create Error")
        End Try

        ' This reads the text boxes rather than Menus and runs after the save, so incomplete
        ' details are still written to the file.
        If FTPSiteTxBx.Text = "" Or FTPUserNameTxBx.Text = "" Or FTPPasswordTxBx.Text = "" Then
            MessageBox.Show("Incomplete FTP site information!  FTP Transfer cannot be done!")

            For Each frm As Form In Application.OpenForms
                If frm.Name.Equals("DataLogSetup") Then
                    ' This clears FTPChkBx among the StartStop controls of the DataLogSetup field,
                    ' not of frm.
                    For Each c As Control In DataLogSetup.StartStop.Controls
                        If c.GetType Is GetType(CheckBox) Then
                            If c.Name = "FTPChkBx" Then CType(c, CheckBox).Checked = False
                        End If
                    Next
                End If
            Next
        End If

        Me.Close()
    End Sub
End Class
