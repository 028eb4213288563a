Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs that run through outside code: the ProcessView client (MQTT, broker: mosquitto on
''' 127.0.0.1:1883, started by test.sh), the web server, the Excel export, the graph PDF (PDFsharp),
''' the crash reporter, and the Add-controller forms' local address list.
''' </summary>
Public Class ExternalsTests

    ''' <summary>Runs the message loop (timers, Invoke) until Done holds or Seconds pass.</summary>
    Private Shared Function Pump(Done As Func(Of Boolean), Seconds As Integer) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Done() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return Done()
    End Function

    Private Shared Function Find(Parent As Control, Match As Func(Of Control, Boolean)) As Control
        If Match(Parent) Then Return Parent
        For Each Child As Control In Parent.Controls
            Dim Found = Find(Child, Match)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>Types FileName into the next file dialog and presses its Save or Open button.</summary>
    Friend Shared Sub AnswerFileDialog(FileName As String, ButtonText As String)
        Dim Answer As New Timer With {.Interval = 300}
        AddHandler Answer.Tick, Sub()
                                    Dim Dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType().Name = "DialogForm")
                                    If Dialog Is Nothing Then Return
                                    Answer.Stop()
                                    Find(Dialog, Function(c) TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = FileName
                                    CType(Find(Dialog, Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = ButtonText), Button).PerformClick()
                                End Sub
        Answer.Start()
    End Sub

    Private Shared Function Main() As MainStartup
        ' Earlier tests close the main window (ending a real run); the one built after it becomes the running one the web pages read.
        GetType(MainStartup).GetField("_instance", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Global.Profile.Utility.My.MyProject.Forms.MainStartup)
        Return Global.Profile.Utility.My.MyProject.Forms.MainStartup
    End Function

    <Fact>
    Public Sub MqttStopMessageStopsThatControllersRunningProfile()
        Dim Form As MainStartup = Main()
        MainStartup.Menus.ServerPort = 1883
        Form.mmqt_start()
        MainStartup.Connect("PV12345", "127.0.0.1", "", "").Wait()
        Assert.True(MainStartup.mqClient.IsConnected)
        Dim Panel As Main1 = MainStartup.ControlMain3
        Panel.ProfileStatusValue1.Text = "Running"
        Dim Clicked As Boolean = False
        AddHandler Panel.ButtonStartProfile.Click, Sub() Clicked = True
        ' Commands are taken only after a publish-timer tick with no message (the retained ones).
        Assert.True(Pump(Function() MainStartup.FirstTime, 10))

        Dim Remote = New MQTTnet.MqttFactory().CreateMqttClient()
        Remote.ConnectAsync(New MQTTnet.Client.Options.MqttClientOptionsBuilder().WithTcpServer("127.0.0.1", 1883).Build()).Wait()
        Remote.PublishAsync(New MQTTnet.MqttApplicationMessageBuilder().WithTopic("F4T/C3/Stop").WithPayload("True").Build()).Wait()

        ' Station 3 has no controller here, so the stop's write fails with a message box.
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Assert.True(Pump(Function() Clicked, 10))
        Closer.Stop()
        Assert.Equal(0, MainStartup.StopNumber)
        Remote.DisconnectAsync().Wait()
        Disconnect.MqttClient()
        Assert.False(MainStartup.mqClient.IsConnected)
    End Sub

    ''' <summary>The ProcessView client window opened with a saved server and a custom port shows that port and keeps it in the settings.</summary>
    <Fact>
    Public Sub MqttSetupOpensWithTheSavedPort()
        Dim Server As Object = MainStartup.Menus.RemoteServer, Port As Object = MainStartup.Menus.ServerPort
        MainStartup.Menus.RemoteServer = "127.0.0.1"
        MainStartup.Menus.ServerPort = 1884
        Dim Window As New MqttSetup
        Try
            Window.Show()
            Assert.Equal("1884", Window.PortTxBx.Text)
            Assert.Equal(1884, CInt(MainStartup.Menus.ServerPort))
        Finally
            Window.Close()
            MainStartup.Menus.RemoteServer = Server
            MainStartup.Menus.ServerPort = Port
        End Try
    End Sub

    <Fact>
    Public Sub WebServerAnswersDataWithTheProcessValues()
        Dim Form As MainStartup = Main()
        Form.WebGridView2.Rows.Add("Oven 7", "150", "150", "149.5", "", "", "", "21.3")
        ' The program's own (default) instance of the form, the one HostingAPI reads.
        Dim WebServer As WebServer = Global.Profile.Utility.My.MyProject.Forms.WebServer
        WebServer.Show()
        WebServer.PortTxBx.Text = "18080"
        WebServer.WebEnableChkBx.Checked = True
        WebServer.ExitButton.PerformClick()
        Try
            Dim Page As Task(Of String) = New Net.WebClient().DownloadStringTaskAsync("http://127.0.0.1:18080/data")
            Assert.True(Pump(Function() Page.IsCompleted, 10))
            Assert.Contains("<td>Oven 7</td><td>150</td><td>150</td><td>149.5</td>", Page.Result)
            Assert.Contains("Control Loop 1 - PV", Page.Result)
        Finally
            WebServer = Global.Profile.Utility.My.MyProject.Forms.WebServer
            WebServer.Show()
            WebServer.WebEnableChkBx.Checked = False
            WebServer.ExitButton.PerformClick()
        End Try
        Assert.False(HostingAPI.WebEnabled)
    End Sub

    <Fact>
    Public Sub ProfileEditorExcelExportWritesTheSteps()
        ' The title carries the unit number, as Main1 sets it; the export picks unit 1's setup by it.
        Dim Editor As New ProfileEditor With {.Text = "Profile Editor 1"}
        Dim Setup As SetupInfo = MainStartup.SetupInfo1
        Setup.PV1Name = "Temp"
        GetType(ProfileEditor).GetField("SetupInfoTemp", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Editor, Setup)
        Editor.TempProfile = CType(GetType(ProfileEditor).GetMethod("GetProfile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Editor, Nothing), DataTable)
        For Each SP As Double In {100.0, 250.0}
            Dim Row As DataRow = Editor.TempProfile.NewRow()
            Row("ProfileName") = "Ramp1"
            Row("StepType") = "Ramp Time"
            Row("TargetSP1") = SP
            Editor.TempProfile.Rows.Add(Row)
        Next
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "ExternalsTests-profile.xlsx")
        File.Delete(FileName)
        AnswerFileDialog(FileName, "Save")
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Editor.ExcelExportBtn, {EventArgs.Empty})

        Assert.True(File.Exists(FileName))
        Using Book As New ClosedXML.Excel.XLWorkbook(FileName)
            Dim Sheet = Book.Worksheet("Profile_Ramp1")
            Assert.Equal("Ramp1 Profile Table", Sheet.Cell(1, 4).GetString())
            Assert.Equal("Step Number", Sheet.Cell(3, 1).GetString())
            Dim SPColumn = Sheet.Row(3).CellsUsed().First(Function(c) c.GetString() = "Temp Target Setpoint").Address.ColumnNumber
            Assert.Equal(100.0, Sheet.Cell(4, SPColumn).GetDouble())
            Assert.Equal(250.0, Sheet.Cell(5, SPColumn).GetDouble())
            Assert.Equal(1, Sheet.Tables.Count())
        End Using
    End Sub

    <Fact>
    Public Sub ControlModeChangeIsPublishedToTheBroker()
        Dim Form As MainStartup = Main()
        MainStartup.Menus.ServerPort = 1883
        Form.mmqt_start()
        MainStartup.Connect("PV54321", "127.0.0.1", "", "").Wait()
        Dim Received As New Concurrent.ConcurrentQueue(Of String)
        Dim Remote = New MQTTnet.MqttFactory().CreateMqttClient()
        Remote.UseApplicationMessageReceivedHandler(Sub(m) Received.Enqueue(m.ApplicationMessage.Topic & "=" & Text.Encoding.UTF8.GetString(m.ApplicationMessage.Payload)))
        Remote.ConnectAsync(New MQTTnet.Client.Options.MqttClientOptionsBuilder().WithTcpServer("127.0.0.1", 1883).Build()).Wait()
        Remote.SubscribeAsync("F4T/C1/CMode1").Wait()
        ' The monolithic F4 path (channel number 20) writes the mode without waiting on the controller.
        Dim Channel As Object = MainStartup.SetupInfo1.F4ChannelNumber
        MainStartup.SetupInfo1.F4ChannelNumber = 20
        MainStartup.SetupInfo1.F4tNumber = 1
        Try
            Dim Window As New Control1 With {.Text = "Static Setpoint 1"}
            GetType(Control1).GetMethod("Auto1Btn_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.True(Pump(Function() Received.Contains("F4T/C1/CMode1=Auto"), 10))
            ' The broker forwards the message before it acknowledges it: let the click's publish finish before the disconnect.
            Pump(Function() False, 1)
        Finally
            MainStartup.SetupInfo1.F4ChannelNumber = Channel
            Remote.DisconnectAsync().Wait()
            Disconnect.MqttClient()
        End Try
    End Sub

    <Fact>
    Public Sub StoreGraphAsPdfWritesTheChartAndTheNotes()
        Dim Panel As Main1 = MainStartup.ControlMain1
        Panel.Name = "ControlMain1"
        For i = 1 To 20
            Panel.AddDataPointToChart("Zone 1", i, (50 + i).ToString())
        Next
        Panel.GraphPDFMenuItem.PerformClick()
        Dim Batch As BatchInfo = Application.OpenForms.OfType(Of BatchInfo)().First()
        Batch.UserNotesTxtBx.Text = "Door closed"
        Dim FileName As String = Path.Combine(Path.GetTempPath(), "ExternalsTests-graph.pdf")
        File.Delete(FileName)
        AnswerFileDialog(FileName, "Save")
        ' No program here opens the saved PDF; the box that says so is closed.
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Batch.ReturnBtn.PerformClick()
        Closer.Stop()

        Dim Pdf As String = File.ReadAllText(FileName, Text.Encoding.GetEncoding(28591))
        Assert.Contains("/Subtype/Image", Pdf)
        Assert.Contains("/Width 950/Height 450", Pdf)
        ' The page text sits in the page's (deflated) content stream, in the embedded DejaVu font.
        Assert.Contains("DejaVu", Pdf)
        Dim Stream = Text.RegularExpressions.Regex.Match(Pdf, "<</Length (\d+)/Filter/FlateDecode>>\s*stream\r?\n")
        Dim Packed() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(Pdf.Substring(Stream.Index + Stream.Length + 2, CInt(Stream.Groups(1).Value) - 2))
        Dim Page As String = New StreamReader(New Compression.DeflateStream(New MemoryStream(Packed), Compression.CompressionMode.Decompress)).ReadToEnd()
        Assert.Contains("/I0 Do", Page)
        Assert.Contains("(User Notes:) Tj", Page)
        Assert.Contains("(Door closed) Tj", Page)

        ' A chart image that can't be written (a folder in its place) ends the export with its message.
        Dim Capture As String = Path.Combine(Path.GetTempPath(), "capture.jpg")
        File.Delete(Capture) : Directory.CreateDirectory(Capture)
        Try
            Panel.GraphPDFMenuItem.PerformClick()
            Batch = Application.OpenForms.OfType(Of BatchInfo)().First()
            Dim Why As String = Assert.ThrowsAny(Of Exception)(Sub() Call New Drawing.Bitmap(1, 1).Save(Capture, Drawing.Imaging.ImageFormat.Jpeg)).Message
            Assert.Contains(Why, MainMenuTests.Answering(Sub() Batch.ReturnBtn.PerformClick()))
        Finally
            Directory.Delete(Capture)
        End Try
    End Sub

    <Fact>
    Public Sub PrintedBatchTableGoesOnOverPagesAndEnds()
        Dim Panel As Main1 = MainStartup.ControlMain1
        Panel.Name = "ControlMain1"
        MainStartup.DataLogSettings1.DateFormat = "MM/dd/yyyy"
        Dim Saved As DataTable = Panel.BatchInfo
        Panel.BatchInfo = New DataTable()
        Panel.BatchInfo.Columns.Add("Field") : Panel.BatchInfo.Columns.Add("Value")
        For i = 1 To 30
            Panel.BatchInfo.Rows.Add("Field " & i, "Value " & i)
        Next
        Panel.PrintGraphMenuItem.PerformClick()
        Dim Batch As BatchInfo = Application.OpenForms.OfType(Of BatchInfo)().First(Function(f) f.Text = "Print 1")
        Try
            ' Pages as PrintDocument.Print asks for them (Mono's own print loop needs an installed
            ' printer): landscape letter with the program's 15 margins fits 15 rows below the chart.
            Dim PrintPage = CType([Delegate].CreateDelegate(GetType(Drawing.Printing.PrintPageEventHandler), Batch, "PrintPage"), Drawing.Printing.PrintPageEventHandler)
            Dim Settings As New Drawing.Printing.PageSettings
            ' A preview, then a print from the preview: each prints the 30 rows once, on two pages.
            For Pass = 1 To 2
                Dim Pages As Integer = 0
                Dim Page As Drawing.Printing.PrintPageEventArgs
                Do
                    Page = New Drawing.Printing.PrintPageEventArgs(Drawing.Graphics.FromImage(New Drawing.Bitmap(1100, 850)), New Drawing.Rectangle(15, 15, 1070, 820), New Drawing.Rectangle(0, 0, 1100, 850), Settings)
                    Assert.Empty(MainMenuTests.Answering(Sub() PrintPage(Nothing, Page)))
                    Pages += 1
                Loop While Page.HasMorePages AndAlso Pages < 10
                Assert.Equal(2, Pages)
            Next
            Assert.Equal(1, Settings.PrinterSettings.Copies)
        Finally
            Batch.Close()
            Panel.BatchInfo = Saved
        End Try
    End Sub

    <Fact>
    Public Sub CrashReportIsWrittenAndTheProgramCarriesOn()
        Dim Closer As New Timer With {.Interval = 300}
        Dim Shown As Boolean = False
        AddHandler Closer.Tick, Sub()
                                    Dim Box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text = "Operation Error")
                                    If Box Is Nothing Then Return
                                    Closer.Stop()
                                    Shown = True
                                    Box.Close()
                                End Sub
        Closer.Start()
        Dim Log As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView", "Debug Files", $"ProcessViewCrashError_{DateTime.Now:yyyyMMdd}.log")
        Dim Args As New ApplicationServices.UnhandledExceptionEventArgs(False, New InvalidOperationException("Crash report check"))
        Call New MainStartup().MyHandler(Nothing, Args, True)
        Assert.True(Shown)
        Assert.Contains("Crash report check", File.ReadAllText(Log))
    End Sub

    <Fact>
    Public Sub AddControllerFormsListTheLocalAddresses()
        Assert.Contains("127.0.0.1", New Setup().IParray)
        Assert.Contains("127.0.0.1", New PM_Setup().LocalIPs())
        Assert.Contains("127.0.0.1", New D4TSetup().LocalIPs())
        Assert.Contains("127.0.0.1", New MCT4Setup().LocalIPs())
    End Sub

    ''' <summary>A D4T scan of a listed address that is not IPv4 closes the scan's UDP socket, so the next scan can bind the port.</summary>
    <Fact>
    Public Sub D4TScanOfAnIPv6AddressFreesTheScanPort()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            D4TScanIP.Adresses("::1")
        Finally
            Closer.Stop()
        End Try
        ' No socket holds the port any more (44819 is AF13 in /proc/net/udp).
        Assert.DoesNotContain(":AF13 ", File.ReadAllText("/proc/net/udp") & File.ReadAllText("/proc/net/udp6"))
    End Sub
End Class
