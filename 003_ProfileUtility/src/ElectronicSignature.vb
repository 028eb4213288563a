Imports System.IO
Imports AxMBAXPLib
Imports MBAXPLib
Imports Profile
Imports Microsoft.Office.Interop

''' <summary>
''' Shows a signing dialog that checks a user name, password and, when enabled, a PIN against the
''' rows of MainStartup.UserTable. On a match, SignBtn_Click copies the signer name, the meaning
''' text and the accept/reject choice into MainStartup's shared fields and closes with DialogResult
''' OK. Otherwise it closes with Cancel and shows a message. Whatever opened the dialog can then
''' read the result and those MainStartup values. The PIN controls are hidden on load when
''' MainStartup.Menus.UserPINCkBx is off, and CheckPW skips the PIN comparison under the same flag.
''' </summary>
Public Class ElectronicSignature
    Dim ComPort As New AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Dim Control1 As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim FileName As String = "" 'Load File Name
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Private Sub ElectronicSignature_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.TopMost = True
            SelectForm.Used(Text, ControlMain, ComPort, SetupInfoTemp, Control1, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' Hiding the PIN inputs here matches CheckPW, which ignores the PIN when this flag is
            ' False.
            If MainStartup.Menus.UserPINCkBx = False Then
                Me.PINLbl.Visible = False
                Me.PINTxBx.Visible = False
            End If
        Catch
        End Try
    End Sub

    Private Sub SignBtn_Click(sender As Object, e As EventArgs) Handles SignBtn.Click
        If CheckPW(PasswordTxBx.Text, UserNameTxBx.Text) = True Then
            MainStartup.UserSignature = UserNameTxBx.Text
            MainStartup.MeanofChange = MeaningTxBx.Text

            ' The radio button's state becomes AcceptReport, so an unchecked Accept counts as a
            ' rejection.
            If AcceptRBtn.Checked = True Then
                MainStartup.AcceptReport = True
            Else
                MainStartup.AcceptReport = False
            End If
            ' DialogResult is set before Close so ShowDialog reports OK or Cancel to the code that
            ' opened the form.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            MessageBox.Show("Invalid Password or Username or PIN if enabled, please try correct and try again!")
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Function CheckPW(ByVal Password As String, ByVal UserName As String) As Boolean
        Dim ElectronicFound As Boolean = False
        ' Each row's stored UserName, Password and Pin are decrypted and compared with the typed
        ' text.
        For Each dr1 As DataRow In MainStartup.UserTable.Rows
            If UserNameTxBx.Text = User.Decrypt(CType(dr1("UserName").ToString, String)) Then
                If Password = User.Decrypt(CType(dr1("Password").ToString, String)) Then
                    ElectronicFound = True
                    If MainStartup.Menus.UserPINCkBx = True Then
                        If PINTxBx.Text = User.Decrypt(CType(dr1("Pin").ToString, String)) Then
                            ElectronicFound = True
                        Else
                            ElectronicFound = False
                        End If
                    End If
                    ' Only the first row whose name and password both match is judged. If its PIN
                    ' then fails, later rows with the same name are not tried.
                    Exit For

                End If
            End If
        Next
        ' An empty UserTable, or no matching row, leaves the result False.
        CheckPW = ElectronicFound
    End Function

    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        ' Each click toggles masking, and the green button colour marks the password as shown in
        ' plain text.
        If PasswordTxBx.UseSystemPasswordChar = True Then
            ShowPWBtn.BackColor = Color.Green
            PasswordTxBx.UseSystemPasswordChar = False
        Else
            PasswordTxBx.UseSystemPasswordChar = True
            ShowPWBtn.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
