' Lets the user edit the MQTT server address, port, user name, password and enable flag, which are
' held in the shared MainStartup.Menus object. Loading fills the fields from those settings, and
' each text field writes back to Menus once it is validated. The Return button stores every field
' in Menus, writes Menus to an XML settings file and starts the client if it is enabled. The Test
' and Disconnect buttons connect or disconnect MainStartup.mqClient and update status labels and
' flags on this form and on MainStartup.
Imports System.IO
Imports System.Net.Sockets
Imports System.Data.SqlClient
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Packets
Imports MQTTnet.Protocol
Imports MQTTnet.Server

Public Class MqttSetup
    ''' <summary>
    ''' File name of the settings XML; ReturnBtn_Click joins it to the settings folder to build
    ''' fullPath.
    ''' </summary>
    Dim Filename2 = "SettingsF4TM.XML"
    Dim fullPath As String = ""
    Dim folderPath As String = ""
    Dim ServerEnableFlag As Boolean = False
    Public rnd As New Random
    ''' <summary>
    ''' Numeric part of the client ID; zero means TestBtn_Click has not picked one yet.
    ''' </summary>
    Public RandomNumber As Integer = 0
    ''' <summary>
    ''' Set after a successful reconnect so that TestBtn_Click keeps the existing client ID instead
    ''' of drawing a new one.
    ''' </summary>
    Public SuccessConnect As Boolean = False
    Dim rs As New Resize
    Private Sub MqttSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim osVersion = Environment.OSVersion.Version
        ' And binds tighter than Or, so scaling is skipped when the OS version is 6.1 or when
        ' DisplayScale is set.
        If Not (osVersion.Major = 6 And osVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
            ' The control list has to be collected before ResizeAllControls can scale the controls
            ' against the old width and height.
            rs.FindAllControls(Me)
            'Get a new size to fit the screen better
            Dim newSize As New Size(Me.Width * MainStartup.widthScale, Me.Height * MainStartup.heightScale)
            rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)
            ' Now resize the form
            Me.Size = newSize
        End If
        ' With no stored server, the port in the text box becomes the port held in Menus.
        If MainStartup.Menus.RemoteServer = "" Then MainStartup.Menus.ServerPort = PortTxBx.Text
        If MainStartup.Menus.RemoteServer <> "" Then
            ServerTxBx.Text = MainStartup.Menus.RemoteServer
            PortTxBx.Text = MainStartup.Menus.ServerPort
            PasswordTxBx.Text = MainStartup.Menus.ServerPW
            UserTxBx.Text = MainStartup.Menus.ServerUN
            EnableCkBx.Checked = MainStartup.Menus.ServerEnable
        End If
    End Sub

    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Try
            ' Settings go under the machine-wide application data folder, in ProcessView\Settings.
            folderPath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            fullPath = Path.Combine(folderPath, Filename2)

            If Not Directory.Exists(folderPath) Then
                Directory.CreateDirectory(folderPath)
            End If
            MainStartup.Menus.RemoteServer = ServerTxBx.Text
            MainStartup.Menus.ServerPort = PortTxBx.Text
            MainStartup.Menus.ServerPW = PasswordTxBx.Text
            MainStartup.Menus.ServerUN = UserTxBx.Text
            MainStartup.Menus.ServerEnable = EnableCkBx.Checked
            MainStartup.ServerEnableFlag = EnableCkBx.Checked
            ' this code is intented to save the all the data to an xml file
            If XmlFileHelper.SaveXML(fullPath, MainStartup.Menus, GetType(MenuMgr)) = False Then
                MessageBox.Show("Error Saving XML File")
            End If
            ' Connect to the server if enabled
            If MainStartup.ServerEnableFlag Then MainStartup.mmqt_start()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Outside the Try block, so the form closes even if saving or starting the client failed.
        Me.Close()
    End Sub

    Private Sub ShowPWBtn_Click(sender As Object, e As EventArgs) Handles ShowPWBtn.Click
        If PasswordTxBx.UseSystemPasswordChar Then
            ShowPWBtn.BackColor = Color.Green
            ' Zero converts to False, so the password appears as plain text while the button is
            ' green.
            PasswordTxBx.UseSystemPasswordChar = 0
        Else
            PasswordTxBx.UseSystemPasswordChar = 1
            ShowPWBtn.BackColor = Color.Transparent
        End If
    End Sub

    Private Sub UserTxBx_Validated(sender As Object, e As EventArgs) Handles UserTxBx.Validated
        ' The Validated handlers update Menus as soon as a field is left, but the file is only
        ' written by ReturnBtn_Click.
        MainStartup.Menus.ServerUN = UserTxBx.Text
    End Sub

    Private Sub PasswordTxBx_Validated(sender As Object, e As EventArgs) Handles PasswordTxBx.Validated
        MainStartup.Menus.ServerPW = PasswordTxBx.Text
    End Sub

    Private Sub ServerTxBx_Validated(sender As Object, e As EventArgs) Handles ServerTxBx.Validated
        MainStartup.Menus.RemoteServer = ServerTxBx.Text
    End Sub

    Private Sub PortTxBx_Validated(sender As Object, e As EventArgs) Handles PortTxBx.Validated
        MainStartup.Menus.ServerPort = PortTxBx.Text
    End Sub

    Private Async Sub DisconnectBtn_Click(sender As Object, e As EventArgs) Handles DisconnectBtn.Click
        Try
            If MainStartup.mqClient.IsConnected Then
                Dim result = MessageBox.Show("The ProcessView Client is currently connected to the server, are you sure you want to disconnect?", "caption", MessageBoxButtons.YesNoCancel)
                ' Only Yes disconnects; No and Cancel leave the client and all flags unchanged.
                If (result = DialogResult.Yes) Then
                    Await MainStartup.mqClient.DisconnectAsync()
                    MessageBox.Show("ProcessView Client has been disconnected!")
                    MainStartup.Menus.ServerEnable = False
                    MainStartup.ServerEnableFlag = False
                    ComLbl.Text = "ProcessView Client Off-Line"
                    ComLbl.ForeColor = Color.Black
                    MainStartup.ServerOnPxBx.Visible = False
                    MainStartup.ServerOffPxBx.Visible = True
                    ClientIDLbl.Text = "Client ID#:N/A"
                    ComStatusLbl.ForeColor = Color.Black
                    ' Stopping the publish timer means nothing is sent while the client is
                    ' offline.
                    MainStartup.PublishTimer.Enabled = False
                    ActLbl.Text = "NA"
                End If
            Else
                MessageBox.Show("ProcessView Client is not connected to the Server!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub EnableCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles EnableCkBx.CheckedChanged

    End Sub

    Private Async Sub TestBtn_Click(sender As Object, e As EventArgs) Handles TestBtn.Click
        Try
            MainStartup.mmqt_start()
            If MainStartup.mqClient Is Nothing Then
                If RandomNumber = 0 Then
                    ' Next with an exclusive upper bound gives 10000 to 99999, so the ID is always
                    ' "PV" plus five digits, for example 12345 gives "PV12345".
                    RandomNumber = rnd.Next(10000, 100000)
                    MainStartup.ClientID1 = "PV" + RandomNumber.ToString
                ElseIf Not MainStartup.mqClient.IsConnected Then
                    Await MainStartup.mqClient.ReconnectAsync
                    SuccessConnect = True
                End If
            End If
            If Not MainStartup.mqClient.IsConnected Then
                If Not SuccessConnect Then
                    RandomNumber = rnd.Next(10000, 100000)
                    MainStartup.ClientID1 = "PV" + RandomNumber.ToString
                End If
                ' Wait blocks the UI thread until Connect finishes, so IsConnected can be checked
                ' right after it.
                MainStartup.Connect("PV" + RandomNumber.ToString, ServerTxBx.Text, UserTxBx.Text, PasswordTxBx.Text).Wait()
                ' Cleared so the next failed attempt draws a fresh client ID.
                SuccessConnect = False
            End If
            If MainStartup.mqClient.IsConnected Then
                MainStartup.FirstTime = False
                MessageBox.Show("Client is connected to server!")
                MainStartup.ServerEnableFlag = True
                ' Starts at index 1, so the first tab is never chosen; the first later tab whose
                ' caption lacks "Off-Line" becomes ActiveControl1.
                For i = 1 To MainStartup.MainTab.TabCount - 1
                    If Not MainStartup.MainTab.TabPages.Item(i).Text.Contains("Off-Line") Then
                        MainStartup.ActiveControl1 = i
                        Exit For
                    End If
                Next
                MainStartup.ServerEnableFlag = True
            Else
                MessageBox.Show("ERROR: Client is not connected to server!")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
