''' <summary>
''' The ProcessView client (MQTT) and the web server's data: the client that MqttSetup connects,
''' the timer that acts on the commands MessageRecieved stores, and the tables the web module
''' (ViewModule) shows.
''' </summary>
Partial Public Class MainStartup

    Public Shared mqClient As MQTTnet.Client.IMqttClient
    Public Shared ClientID1 As String = ""
    Public Shared ServerEnableFlag As Boolean = False
    ''' <summary>
    ''' Both are raised by MessageRecieved for every message. PublishTimer_Tick clears
    ''' MessageRXFlag on the tick after a message and ControlOneTime once it has acted.
    ''' </summary>
    Public Shared MessageRXFlag As Boolean = False
    Public Shared ControlOneTime As Boolean = False
    ''' <summary>
    ''' Set while this program sends a profile itself, so that the one PAct message that follows is
    ''' not taken as a remote profile choice.
    ''' </summary>
    Public Shared LocalProfileFlag As Boolean = False
    Public Shared hostNancy As Nancy.Hosting.Self.NancyHost
    Public Shared Test1 As String = ""

    ''' <summary>
    ''' Makes the client once, with received messages going to MessageRecieved, and starts the
    ''' 2 s PublishTimer. When the client is enabled and not connected, it connects to the saved
    ''' server (Menus.RemoteServer) under a new client ID "PV" plus five digits.
    ''' </summary>
    Public Sub mmqt_start()
        If mqClient Is Nothing Then
            mqClient = New MQTTnet.MqttFactory().CreateMqttClient()
            mqClient.UseApplicationMessageReceivedHandler(AddressOf MessageRecieved)
        End If
        PublishTimer.Enabled = True
        If ServerEnableFlag And Not mqClient.IsConnected And Menus.RemoteServer <> "" Then
            ClientID1 = "PV" + New Random().Next(10000, 100000).ToString
            Connect(ClientID1, Menus.RemoteServer, Menus.ServerUN, Menus.ServerPW).Wait()
        End If
    End Sub

    ''' <summary>
    ''' Starts the client from the saved settings when "Enable MQTT Client at Startup" is ticked.
    ''' A failed connect leaves the client off-line; PublishTimer shows it.
    ''' </summary>
    Public Sub mmqt_autostart()
        ServerEnableFlag = Menus.ServerEnable
        Try
            If ServerEnableFlag Then mmqt_start()
        Catch ex As Exception
            ServerOnPxBx.Visible = False
            ServerOffPxBx.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' Connects mqClient to Server on port Menus.ServerPort and subscribes to every F4T/ topic.
    ''' The broker then sends the retained messages at once; FirstTime is cleared so they are not
    ''' acted on (PublishTimer_Tick sets it again after a tick with no new message). Callers may
    ''' Wait() on the UI thread, so no continuation comes back to it.
    ''' </summary>
    Public Shared Async Function Connect(ClientId As String, Server As String, User As String, Password As String) As Task
        FirstTime = False
        Dim Options = New MQTTnet.Client.Options.MqttClientOptionsBuilder().WithClientId(ClientId).WithTcpServer(Server, CInt(Menus.ServerPort)).WithCredentials(User, Password).WithCleanSession().Build()
        Await mqClient.ConnectAsync(Options).ConfigureAwait(False)
        Await mqClient.SubscribeAsync("F4T/#", MQTTnet.Protocol.MqttQualityOfServiceLevel.AtLeastOnce).ConfigureAwait(False)
    End Function

    ''' <summary>
    ''' Every 2 s: shows the connection state, and carries out on the addressed controller panel
    ''' (ControlMain1..10) the commands MessageRecieved stored: start, stop, pause, resume, active
    ''' profile and control-loop mode. Each command is cleared once carried out.
    ''' </summary>
    Private Sub PublishTimer_Tick(sender As Object, e As EventArgs) Handles PublishTimer.Tick
        Dim Online As Boolean = mqClient IsNot Nothing AndAlso mqClient.IsConnected
        ServerOnPxBx.Visible = Online
        ServerOffPxBx.Visible = Not Online
        If MessageRXFlag Then
            MessageRXFlag = False
        ElseIf Online Then
            FirstTime = True
        End If
        If Not ControlOneTime Then Exit Sub
        ControlOneTime = False
        Try
            ' Start and stop as the group control does them: a start only when the panel is neither
            ' running nor paused, a stop only when it is. StopNumber <> 0 skips the confirmations.
            If StartNumber <> 0 Then
                Dim Unit As Main1 = CallByName(Me, "ControlMain" & StartNumber, CallType.Get)
                StartNumber = 0
                If Unit.ProfileStatusValue1.Text <> "Running" And Unit.ProfileStatusValue1.Text <> "Paused" Then Unit.ButtonStartProfile.PerformClick()
            End If
            If StopNumber <> 0 Then
                Dim Unit As Main1 = CallByName(Me, "ControlMain" & StopNumber, CallType.Get)
                If Unit.ProfileStatusValue1.Text = "Running" Or Unit.ProfileStatusValue1.Text = "Paused" Then
                    Unit.RemoteStopFlag = True
                    Unit.ButtonStartProfile.PerformClick()
                End If
                StopNumber = 0
            End If
            If PauseNumber <> 0 Then
                Dim Unit As Main1 = CallByName(Me, "ControlMain" & PauseNumber, CallType.Get)
                StopNumber = PauseNumber
                If Unit.ProfileStatusValue1.Text = "Running" And Unit.ButtonPauseProfile.Text = "PAUSE" Then Unit.ButtonPauseProfile.PerformClick()
                StopNumber = 0
                PauseNumber = 0
            End If
            If ResumeNumber <> 0 Then
                Dim Unit As Main1 = CallByName(Me, "ControlMain" & ResumeNumber, CallType.Get)
                ResumeNumber = 0
                If Unit.ProfileStatusValue1.Text = "Paused" And Unit.ButtonPauseProfile.Text = "RESUME" Then Unit.ButtonPauseProfile.PerformClick()
            End If
            If ActiveNumber <> 0 Then
                Dim Unit As Main1 = CallByName(Me, "ControlMain" & ActiveNumber, CallType.Get)
                ActiveNumber = 0
                Unit.ProfileCmBx.SelectedItem = RemoteActiveProfile
            End If
            ' ControlModeNumber is the loop (1-4), ControlMode 0 Auto, 1 Manual, 2 Off.
            If ControlModeNumber <> 0 Then
                Select Case ControlMode
                    Case 0 : SetControlMode.Auto(ControlNumber, ControlModeNumber)
                    Case 1 : SetControlMode.Manual(ControlNumber, ControlModeNumber)
                    Case 2 : SetControlMode.Off(ControlNumber, ControlModeNumber)
                End Select
                ControlModeNumber = 0
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The table of the web page "/": the visible columns and rows of DataGridView1 (name, alarm
    ''' state, active profile, status, step and times of each controller).
    ''' </summary>
    Public Shared Function Test2() As DataTable
        Return Instance.GridTable(Instance.DataGridView1)
    End Function

    ''' <summary>
    ''' The table of the web page "/data": the process values of WebGridView2 (set point, target
    ''' set point and PV of loops 1 and 2 and monitor 1 for each controller).
    ''' </summary>
    Public Shared Function GetProcessData() As DataTable
        Return Instance.GridTable(Instance.WebGridView2)
    End Function

    ''' <summary>
    ''' The text of Grid's cell in column Col, row Row (both from 0), or "" where the grid has no
    ''' such cell.
    ''' </summary>
    Public Function GetDataViewValue(Grid As DataGridView, Col As Integer, Row As Integer) As String
        If InvokeRequired Then Return CStr(Invoke(New Func(Of String)(Function() GetDataViewValue(Grid, Col, Row))))
        If Col >= Grid.ColumnCount Or Row >= Grid.RowCount Then Return ""
        Return Convert.ToString(Grid(Col, Row).Value)
    End Function

    Public Function GetDataViewValue2(Grid As DataGridView, Col As Integer, Row As Integer) As String
        Return GetDataViewValue(Grid, Col, Row)
    End Function

    ''' <summary>
    ''' Copies the grid's visible columns (by header text) and rows (as shown) on the UI thread: the
    ''' web module calls from the web server's threads.
    ''' </summary>
    Private Function GridTable(Grid As DataGridView) As DataTable
        If InvokeRequired Then Return CType(Invoke(New Func(Of DataTable)(Function() GridTable(Grid))), DataTable)
        Dim Table As New DataTable
        Dim Shown = Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).ToList()
        For Each Col As DataGridViewColumn In Shown
            Table.Columns.Add(Col.HeaderText)
        Next
        For Each Row As DataGridViewRow In Grid.Rows
            If Not Row.IsNewRow Then Table.Rows.Add(Shown.Select(Function(c) Convert.ToString(Row.Cells(c.Index).FormattedValue)).ToArray())
        Next
        Return Table
    End Function
End Class
