' Menu handlers for one of up to fifty numbered main controls. The setup handler picks the
' data-logging setup form that matches this control's Name and shows it with a numbered caption.
' The decrypt handler lets the user choose a .encrypt file and passes it to
' Security.EncryptOrDecryptFile, with a key built from MainStartup.AuditPassword and an
' initialization vector built from the Password text box. The two handlers share no state with
' each other. The decrypt handler reuses the OpenFD dialog field, and it uses DataLogFile both for
' its starting folder and as the second argument of the decrypt call.
Imports System.IO
Imports System.Security.Cryptography
Partial Public Class Main1
    Inherits UserControl

    ''' <summary>
    ''' Dispatch depends only on the control's Name property, so each instance must be named
    ''' ControlMain1 through ControlMain50 for this menu item to do anything. For example, Name
    ''' ControlMain7 sets the caption of IDataLogSetup7 to Setup Data Logging 7 and shows that form.
    ''' The number in the caption always equals the number in the matched Name.
    ''' </summary>
    Private Sub SetupDataLoggingMenuItem_Click(sender As Object, e As EventArgs) Handles SetupDataLoggingMenuItem.Click
        Try
            ' A Name outside the fifty listed strings matches no Case. With no Case Else, the
            ' handler then ends silently, showing no form and no message.
            Select Case Name
                Case "ControlMain1"
                    IDataLogSetup1.Text = "Setup Data Logging 1"
                    IDataLogSetup1.Show()
                Case "ControlMain2"
                    IDataLogSetup2.Text = "Setup Data Logging 2"
                    IDataLogSetup2.Show()
                Case "ControlMain3"
                    IDataLogSetup3.Text = "Setup Data Logging 3"
                    IDataLogSetup3.Show()
                Case "ControlMain4"
                    IDataLogSetup4.Text = "Setup Data Logging 4"
                    IDataLogSetup4.Show()
                Case "ControlMain5"
                    IDataLogSetup5.Text = "Setup Data Logging 5"
                    IDataLogSetup5.Show()
                Case "ControlMain6"
                    IDataLogSetup6.Text = "Setup Data Logging 6"
                    IDataLogSetup6.Show()
                Case "ControlMain7"
                    IDataLogSetup7.Text = "Setup Data Logging 7"
                    IDataLogSetup7.Show()
                Case "ControlMain8"
                    IDataLogSetup8.Text = "Setup Data Logging 8"
                    IDataLogSetup8.Show()
                Case "ControlMain9"
                    IDataLogSetup9.Text = "Setup Data Logging 9"
                    IDataLogSetup9.Show()
                Case "ControlMain10"
                    IDataLogSetup10.Text = "Setup Data Logging 10"
                    IDataLogSetup10.Show()
                Case "ControlMain11"
                    IDataLogSetup11.Text = "Setup Data Logging 11"
                    IDataLogSetup11.Show()
                Case "ControlMain12"
                    IDataLogSetup12.Text = "Setup Data Logging 12"
                    IDataLogSetup12.Show()
                Case "ControlMain13"
                    IDataLogSetup13.Text = "Setup Data Logging 13"
                    IDataLogSetup13.Show()
                Case "ControlMain14"
                    IDataLogSetup14.Text = "Setup Data Logging 14"
                    IDataLogSetup14.Show()
                Case "ControlMain15"
                    IDataLogSetup15.Text = "Setup Data Logging 15"
                    IDataLogSetup15.Show()
                Case "ControlMain16"
                    IDataLogSetup16.Text = "Setup Data Logging 16"
                    IDataLogSetup16.Show()
                Case "ControlMain17"
                    IDataLogSetup17.Text = "Setup Data Logging 17"
                    IDataLogSetup17.Show()
                Case "ControlMain18"
                    IDataLogSetup18.Text = "Setup Data Logging 18"
                    IDataLogSetup18.Show()
                Case "ControlMain19"
                    IDataLogSetup19.Text = "Setup Data Logging 19"
                    IDataLogSetup19.Show()
                Case "ControlMain20"
                    IDataLogSetup20.Text = "Setup Data Logging 20"
                    IDataLogSetup20.Show()
                Case "ControlMain21"
                    IDataLogSetup21.Text = "Setup Data Logging 21"
                    IDataLogSetup21.Show()
                Case "ControlMain22"
                    IDataLogSetup22.Text = "Setup Data Logging 22"
                    IDataLogSetup22.Show()
                Case "ControlMain23"
                    IDataLogSetup23.Text = "Setup Data Logging 23"
                    IDataLogSetup23.Show()
                Case "ControlMain24"
                    IDataLogSetup24.Text = "Setup Data Logging 24"
                    IDataLogSetup24.Show()
                Case "ControlMain25"
                    IDataLogSetup25.Text = "Setup Data Logging 25"
                    IDataLogSetup25.Show()
                Case "ControlMain26"
                    IDataLogSetup26.Text = "Setup Data Logging 26"
                    IDataLogSetup26.Show()
                Case "ControlMain27"
                    IDataLogSetup27.Text = "Setup Data Logging 27"
                    IDataLogSetup27.Show()
                Case "ControlMain28"
                    IDataLogSetup28.Text = "Setup Data Logging 28"
                    IDataLogSetup28.Show()
                Case "ControlMain29"
                    IDataLogSetup29.Text = "Setup Data Logging 29"
                    IDataLogSetup29.Show()
                Case "ControlMain30"
                    IDataLogSetup30.Text = "Setup Data Logging 30"
                    IDataLogSetup30.Show()
                Case "ControlMain31"
                    IDataLogSetup31.Text = "Setup Data Logging 31"
                    IDataLogSetup31.Show()
                Case "ControlMain32"
                    IDataLogSetup32.Text = "Setup Data Logging 32"
                    IDataLogSetup32.Show()
                Case "ControlMain33"
                    IDataLogSetup33.Text = "Setup Data Logging 33"
                    IDataLogSetup33.Show()
                Case "ControlMain34"
                    IDataLogSetup34.Text = "Setup Data Logging 34"
                    IDataLogSetup34.Show()
                Case "ControlMain35"
                    IDataLogSetup35.Text = "Setup Data Logging 35"
                    IDataLogSetup35.Show()
                Case "ControlMain36"
                    IDataLogSetup36.Text = "Setup Data Logging 36"
                    IDataLogSetup36.Show()
                Case "ControlMain37"
                    IDataLogSetup37.Text = "Setup Data Logging 37"
                    IDataLogSetup37.Show()
                Case "ControlMain38"
                    IDataLogSetup38.Text = "Setup Data Logging 38"
                    IDataLogSetup38.Show()
                Case "ControlMain39"
                    IDataLogSetup39.Text = "Setup Data Logging 39"
                    IDataLogSetup39.Show()
                Case "ControlMain40"
                    IDataLogSetup40.Text = "Setup Data Logging 40"
                    IDataLogSetup40.Show()
                Case "ControlMain41"
                    IDataLogSetup41.Text = "Setup Data Logging 41"
                    IDataLogSetup41.Show()
                Case "ControlMain42"
                    IDataLogSetup42.Text = "Setup Data Logging 42"
                    IDataLogSetup42.Show()
                Case "ControlMain43"
                    IDataLogSetup43.Text = "Setup Data Logging 43"
                    IDataLogSetup43.Show()
                Case "ControlMain44"
                    IDataLogSetup44.Text = "Setup Data Logging 44"
                    IDataLogSetup44.Show()
                Case "ControlMain45"
                    IDataLogSetup45.Text = "Setup Data Logging 45"
                    IDataLogSetup45.Show()
                Case "ControlMain46"
                    IDataLogSetup46.Text = "Setup Data Logging 46"
                    IDataLogSetup46.Show()
                Case "ControlMain47"
                    IDataLogSetup47.Text = "Setup Data Logging 47"
                    IDataLogSetup47.Show()
                Case "ControlMain48"
                    IDataLogSetup48.Text = "Setup Data Logging 48"
                    IDataLogSetup48.Show()
                Case "ControlMain49"
                    IDataLogSetup49.Text = "Setup Data Logging 49"
                    IDataLogSetup49.Show()
                Case "ControlMain50"
                    IDataLogSetup50.Text = "Setup Data Logging 50"
                    IDataLogSetup50.Show()
            End Select
        Catch ex As Exception
            ' Any exception thrown while setting a caption or showing a form is reported with the
            ' control's Name added after the exception text, so the failing instance can be
            ' identified.
            MessageBox.Show(ex.Message & "Name: " & Name)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick an encrypted data log and hands it to Security.EncryptOrDecryptFile for
    ''' decryption. DataLogFile decides the dialog's starting folder and is also passed as the
    ''' call's second argument.
    ''' </summary>
    Private Sub DeCryptMenuItem_Click(sender As Object, e As EventArgs)

        ' The same OpenFD instance is disposed here and on both exit paths below. Its starting
        ' folder, title and filter are reassigned on every call before the dialog is shown.
        OpenFD.Dispose()


        ' When a data log path is already known, the dialog opens in the folder that holds that
        ' file; for example, C:\Logs\run.csv gives C:\Logs as the starting folder.
        If (DataLogFile IsNot "") Then
            OpenFD.InitialDirectory = Path.GetDirectoryName(DataLogFile)
        Else
            OpenFD.InitialDirectory = Path.GetDirectoryName(My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        End If

        OpenFD.Title = "Open  Encrypted F4T Data Log File"
        ' The filter pairs a display label with the pattern *.encrypt, so only files with that
        ' extension are listed in the dialog by default.
        OpenFD.Filter = "ENCRYPT Files|*.encrypt"
        ' Any dialog result other than Cancel, not only OK, is treated as a confirmed choice and
        ' goes on to decryption.
        If OpenFD.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            ' The chosen path is kept in the strFileToDecrypt field, so it stays available to
            ' other members after this method returns.
            strFileToDecrypt = OpenFD.FileName
            ' The key comes from MainStartup.AuditPassword and the IV from the Password text box.
            ' Decryption therefore only gives back the original data if both values match the ones
            ' used when the file was encrypted. ControlMain and the final True are passed through
            ' unchanged.
            Security.EncryptOrDecryptFile(strFileToDecrypt, DataLogFile, Key.CreateKey(MainStartup.AuditPassword), IVector.CreateIV(Password.Text), Security.CryptoAction.ActionDecrypt, ControlMain, True)
            OpenFD.Dispose()

        Else
            ' Cancelling only shows a notice. No file is read or written, and strFileToDecrypt
            ' keeps whatever value it held before.
            MsgBox("Open File Cancelled")
            OpenFD.Dispose()
            Exit Sub
        End If

    End Sub

End Class
