Imports System.Math
Imports System.Text.RegularExpressions

Public Class CommOK

    ''' <summary>
    ''' Handles one ResultOk event from a Modbus bridge instance. It may reopen the connection,
    ''' marks that instance's status label, processes the result and, once enough reads have
    ''' completed, hands polling to the next controller. ComError, LastSerialComs, SerialComsFinished
    ''' and EHandle are ByRef and carry this state from one event to the next.
    ''' </summary>
    Public Shared Sub Values(ByVal AxMbaxp As AxMBAXPLib.AxMbaxp, ByRef ComError As Boolean, ByRef LastSerialComs As Integer, ComPortArray() As Integer, ByRef SerialComsFinished As Integer, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultOkEvent, ByVal ProfileTime As ProfileTimes, ByRef EHandle As Int16)

        Dim ControlMain As Main1 = Nothing
        Dim SetupInfoTemp As SetupInfo = Nothing
        Dim Control As Control1 = Nothing
        Dim Alarm As Alarm1 = Nothing
        Dim Alarm2 As Alarm2 = Nothing
        Dim Limit As Limit = Nothing
        Dim SetupGraph As SetupGraph = Nothing
        Dim Tune As Tune = Nothing
        Dim DataLogSetup As DataLogSetup = Nothing
        Dim SoftAlarms As SoftAlarms = Nothing
        Dim ProfileEditor As ProfileEditor = Nothing
        Dim ViewData As ViewData = Nothing
        Dim Profile As Profile1 = Nothing
        Dim F4SetupEdit As F4SetupEdit = Nothing
        Dim SetupEdit As SetupEdit = Nothing
        Dim PMSetupEdit As PMSetupEdit = Nothing
        Dim DataLogSettings As DataLogSettings = Nothing
        Dim Variables As Variables = Nothing
        Dim PidSets As PidSets = Nothing
        Dim Tolerance As Tolerance = Nothing
        Dim Analog As Analog = Nothing
        Dim Database As Database = Nothing
        Dim ReportMgr As ReportMgr = Nothing
        Dim axMbaxp1 As New AxMBAXPLib.AxMbaxp
        Dim FileName As String = ""
        Try

            Select Case LastSerialComs.ToString
                Case Else
                    SelectForm.Used(LastSerialComs.ToString, ControlMain, axMbaxp1, SetupInfoTemp, Control, Alarm, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettings, Variables, Analog, Database, ReportMgr, Tolerance, PidSets)
            End Select
            ' Without setup info for this port, nothing else runs: no status label, no result read
            ' and no move to the next controller.
            If SetupInfoTemp Is Nothing Then : Exit Sub
            End If

            '+++ code added to allow last N to be determined from "axmbaxp1"
            Dim AxMbaxpNo As String = System.Text.RegularExpressions.Regex.Replace(AxMbaxp.Name, "\D", "")

            ' ... and validate it ...
            ' ... (instance) Multiple bridge interfaces (ie. AxMbaxp1 ... AxMbaxp15)
            Dim ParsedNo As Integer = 0
            ' The name's digits give the instance number: "AxMbaxp12" gives "12", and a name
            ' without digits gives "", which fails TryParse. Only 1 to 15 pass, one for each
            ' status label below. The Select Case further down compares this digit string, not the
            ' parsed number, so "AxMbaxp07" passes here but updates no label.
            If Not Integer.TryParse(AxMbaxpNo, ParsedNo) OrElse Integer.Parse(AxMbaxpNo) < 1 OrElse Integer.Parse(AxMbaxpNo) > 15 Then

                ' ... the instance must be visible in the GUI (1...15), otherwise log it and leave ...
                Dim invalidName As String =
                            $"{DateTime.Now:yyyy-MM-dd HH:mm:ss.fff}: " &
                            $"CommOK: Invalid AxMbaxp name: {AxMbaxp.Name}. Expected AxMbaxp1 to AxMbaxp15."

                ' Invalid names are logged without touching the connection or any label.
                MainStartup.Instance.AddToInMemoryLog(invalidName)
                Exit Sub

            End If

            ' The connection is reopened only when the caller reports a comm error.
            If ComError = True Then

                ' ... Note very well this ... for this code to work, it is CRITICAL that the registry be correctly set!
                ' ... Therefore, before executing this code, make damn sure that the registry
                '     has been carefully checked and set accordingly.

                AxMbaxp.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")

                ' The instance is enabled and logged as opened only if IsConnected reports true
                ' after OpenConnection.
                AxMbaxp.OpenConnection()

                ' ... !!!   For proper indexing for each connected F4TControl, be sure the instance number
                '           corresponds to the number of ports ...
                '           There are two cases here
                '               1) tab exists
                '               2) tab does not exist

                If AxMbaxp.IsConnected() = True Then

                    ' ...Warning:  YOU MUST only enable addressable hardware, such as
                    '              the bridge (it has an) "address"
                    ' ... RS485 chaining:  Given the name of AxMbaxp17, it is the
                    '           the instance number "17" that is used by EnableCom for retrieval
                    '           of the correct IP port number.

                    ' ... a) Enable comms for each on a new com port (only)

                    EnableComs.Address(AxMbaxp, SetupInfoTemp)

                    ' ... when a Port is open, the Com Status Link on the F4T tab
                    ' ... is made visible again

                    Dim msginfo As String =
                                $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} Opened Port And Enabled {AxMbaxp.Name}"

                    ' ... for LOG messages
                    MainStartup.Instance.BufferLogMessage(
                                                            msginfo, AxMbaxp.Name,
                                                            $"CommOK_{AxMbaxp.Name}"
                                                        )
                    ' ... after buffering all devices in the 200 ms window for CommOK,
                    '   we want to flush to disk and screen ...
                    MainStartup.Instance.DumpInMemoryLog()

                    ComError = False

                Else
                    ' ... in-memory log message for the failed connection
                    Dim logging As String =
                                $"{DateTime.Now:yyyy-MM-dd HH:mm:ss.fff}: " &
                                $"CommOK: Failed to connect {AxMbaxp.Name} at {AxMbaxp.IPAddr4}"

                    ' A failed connect goes to both the buffered per-instance log and the
                    ' in-memory log, and execution still continues to the status label below.
                    MainStartup.Instance.BufferLogMessage(
                                logging,
                                AxMbaxp.Name,
                                $"CommOK_{AxMbaxp.Name}"
                            )
                    MainStartup.Instance.AddToInMemoryLog(logging)

                End If
            End If

            ' Connection.ToString gives the enum member name, and its digits become the COM number
            ' shown in the label. The network branch ignores it (TCP_IP holds no digits).
            Dim strComConnection As String = AxMbaxp.Connection.ToString
            Dim comCommand = FilterNumbers(strComConnection)

            ' Each case shows its own label in dark green. The text is "<IPAddr4> OK" for a TCP/IP
            ' connection, otherwise the COM form. Cases 1 to 13 expect their label to exist;
            ' only 14 and 15 check for Nothing.
            Select Case AxMbaxpNo
                Case "1"
                    MainStartup.ComStatusLbl1.Visible = True
                    MainStartup.ComStatusLbl1.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then

                        MainStartup.ComStatusLbl1.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else

                        ' Serial label format: COM digits "3" and NetworkAddr 1 give "COM3 OK-1".
                        MainStartup.ComStatusLbl1.Text =
                            $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "2"
                    MainStartup.ComStatusLbl2.Visible = True
                    MainStartup.ComStatusLbl2.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then

                        MainStartup.ComStatusLbl2.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else

                        MainStartup.ComStatusLbl2.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr}"

                    End If

                Case "3"

                    ' ... dynamic port addressing -- if the port exists, handle the port otherwise
                    '     trash it ...
                    MainStartup.ComStatusLbl3.Visible = True
                    MainStartup.ComStatusLbl3.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl3.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl3.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr}"

                    End If

                Case "4"
                    MainStartup.ComStatusLbl4.Visible = True
                    MainStartup.ComStatusLbl4.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl4.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl4.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString()}"

                    End If

                Case "5"
                    MainStartup.ComStatusLbl5.Visible = True
                    MainStartup.ComStatusLbl5.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl5.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl5.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString()}"

                    End If

                Case "6"
                    MainStartup.ComStatusLbl6.Visible = True
                    MainStartup.ComStatusLbl6.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl6.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl6.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString()}"

                    End If

                Case "7"
                    MainStartup.ComStatusLbl7.Visible = True
                    MainStartup.ComStatusLbl7.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl7.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl7.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString()}"

                    End If

                Case "8"
                    MainStartup.ComStatusLbl8.Visible = True
                    MainStartup.ComStatusLbl8.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl8.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl8.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString()}"

                    End If

                Case "9"
                    MainStartup.ComStatusLbl9.Visible = True
                    MainStartup.ComStatusLbl9.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl9.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl9.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "10"
                    MainStartup.ComStatusLbl10.Visible = True
                    MainStartup.ComStatusLbl10.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl10.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl10.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "11"
                    MainStartup.ComStatusLbl11.Visible = True
                    MainStartup.ComStatusLbl11.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl11.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl11.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "12"
                    MainStartup.ComStatusLbl12.Visible = True
                    MainStartup.ComStatusLbl12.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl12.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl12.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "13"
                    MainStartup.ComStatusLbl13.Visible = True
                    MainStartup.ComStatusLbl13.ForeColor = Color.DarkGreen

                    If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                        MainStartup.ComStatusLbl13.Text = $"{AxMbaxp.IPAddr4} OK"

                    Else
                        MainStartup.ComStatusLbl13.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                    End If

                Case "14"

                    ' +++ code added to prevent crash when the label does not exist ...
                    If Not MainStartup.ComStatusLbl14 Is Nothing Then

                        MainStartup.ComStatusLbl14.Visible = True
                        MainStartup.ComStatusLbl14.ForeColor = Color.DarkGreen

                        If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                            MainStartup.ComStatusLbl14.Text = $"{AxMbaxp.IPAddr4} OK"

                        Else
                            MainStartup.ComStatusLbl14.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                        End If

                    End If

                Case "15"

                    ' +++ code added to prevent crash when the label does not exist ...
                    If Not MainStartup.ComStatusLbl15 Is Nothing Then

                        MainStartup.ComStatusLbl15.Visible = True
                        MainStartup.ComStatusLbl15.ForeColor = Color.DarkGreen

                        If AxMbaxp.Connection() = MBAXPLib.enumConnection.TCP_IP Then
                            MainStartup.ComStatusLbl15.Text = $"{AxMbaxp.IPAddr4} OK"

                        Else
                            MainStartup.ComStatusLbl15.Text = $"COM{comCommand} OK-{SetupInfoTemp.NetworkAddr.ToString}"

                        End If

                    End If

            End Select

            ' With no port selected yet, this takes the first nonzero entry of ComPortArray; if
            ' every entry is 0, it stays 0. SelectForm.Used has already run with the old value, so
            ' the new one is seen by GotoNextControl and the caller, not by the forms loaded for
            ' this event.
            If LastSerialComs = 0 Then

                For i As Integer = 0 To ComPortArray.Length - 1
                    If ComPortArray(i) <> 0 Then
                        LastSerialComs = ComPortArray(i)
                        Exit For
                    End If
                Next

            End If

            Dim StartingLabel As Integer = 0
            If SetupInfoTemp.RuiOffset <> 0 Then
                StartingLabel = SetupInfoTemp.RuiOffset
            End If

            If Not SetupInfoTemp Is Nothing Then

                Dim RegisterResult As Integer = axMbaxp1.GetResult(e.handle)
                ' Nothing is counted or displayed while PauseSerialComPort is set, or for handle
                ' 0. A count of -1 becomes 0 here before any read is counted.
                If ((Not MainStartup.PauseSerialComPort) And (e.handle) <> 0) Then

                    If SerialComsFinished = -1 Then : SerialComsFinished = 0
                    End If

                    ' For any nonzero result, the only step is get_Register at index 0 for this
                    ' handle; counts, EHandle and displays stay unchanged.
                    If RegisterResult = 0 Then

                        ' Handle 233 right after a processed 232, with a nonzero Connection
                        ' setting, only resets the count and skips all display work. This happens
                        ' every time 233 follows 232, not just once, because EHandle changes only
                        ' on the processing path.
                        If e.handle = 233 And EHandle = 232 And axMbaxp1.Connection <> 0 Then

                            ' ... used to bypass first cycle of voltage
                            SerialComsFinished = 0

                        Else

                            ProfileSerialGUI.UpdateProfileStatus(Profile,
                                                                 axMbaxp1,
                                                                 e.handle,
                                                                 SetupInfoTemp.F4TRowNumber,
                                                                 ProfileTime,
                                                                 MainStartup.Alarm1,
                                                                 ControlMain, Alarm, Limit, SetupInfoTemp,
                                                                 SerialComsFinished)

                            UpdateGUI.UpdateDisplays(axMbaxp1, e.handle, SetupInfoTemp,
                                                     ControlMain, Control, Alarm,
                                                     Alarm2, Limit, Profile, Tune,
                                                     SetupInfoTemp.F4TRowNumber, SetupGraph, DataLogSetup, ProfileEditor, Variables, Analog, IOpenLoop1, SerialComsFinished)

                            ' ... process the Modbus data after the displays were updated, which turns on
                            ' the delayed and red light indicators in chamber mode
                            If SetupInfoTemp.F4ChannelNumber = 20 Then

                                ' Only channel 20 feeds the Modbus processor, and only after both
                                ' display updates.
                                ControlMain.modbusProcessor.ProcessModbusData(ControlMain.MCT4Data)

                            End If

                            ' EHandle holds the last handle that went through the processing path,
                            ' and the 232/233 check above compares against it. The advance test
                            ' below needs a second port entry (ComPortArray(1) > 0) and one of
                            ' three cases: count 1 with channel 0, count 2 with any other channel up to 9,
                            ' or count 3 with a channel above 9. And binds tighter than Or, so the
                            ' last clause reads (channel > 9 And count = 3). ComPortArray needs at
                            ' least two elements here, or the index throws and the Catch below
                            ' takes over.
                            EHandle = e.handle

                            ' ... changed 9/10/24 ...
                            ' ... originally, there was just a reliance on "single mode" to also be found ,
                            ' ...  designed for a single F4T device only (which should always be the case) ..
                            ' ... but for some users, there can be multiple F4TGraphControl's on screen
                            ' ... this fixes a deadlock issue found while running the multiple F4T
                            ' ... graph control ...
                            ' ... Currently stands at "max" of 3 port-to-port connections that can be used
                            ' ... at any given moment.
                            ' ... Should there be more ports, then, when this happens, then these ports
                            ' ... shall be CLONES of each other ...

                            If ComPortArray(1) > 0 AndAlso ((SerialComsFinished = 1 And
                                                            SetupInfoTemp.F4ChannelNumber = 0) _
                                 Or (SerialComsFinished = 2 And
                                 SetupInfoTemp.F4ChannelNumber <> 0 And SetupInfoTemp.F4ChannelNumber <= 9) Or SetupInfoTemp.F4ChannelNumber > 9 And
                                 SerialComsFinished = 3) Then

                                ' Channel 0 is shut down through F4TDisable, every other channel
                                ' through DisableComs.
                                If SetupInfoTemp.F4ChannelNumber <> 0 Then

                                    DisableComs.Address(axMbaxp1, ControlMain, SetupInfoTemp)
                                Else

                                    F4TDisable.Comms(SetupInfoTemp, axMbaxp1)

                                End If

                                ' Order matters here. The current controller's comms are disabled
                                ' first. GotoNextControl then gets LastSerialComs and the current
                                ' offset. SelectForm.Used reloads SetupInfoTemp and the forms
                                ' for LastSerialComs. Only then is the offset reread, so
                                ' ChangeMain.Address works on the newly selected controller.
                                MainStartup.GotoNextControl(LastSerialComs, ComPortArray, StartingLabel, SetupInfoTemp)

                                ' ... check to see that the current selection is aligned too
                                ' ... with com names ...

                                SelectForm.Used(LastSerialComs.ToString, ControlMain, axMbaxp1, SetupInfoTemp, Control, Alarm, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettings, Variables, Analog, Database, ReportMgr, Tolerance, PidSets)

                                ' This is reread after the reload, so the offset belongs to the
                                ' next controller, not the one just disabled.
                                StartingLabel = SetupInfoTemp.RuiOffset
                                Dim F4NameVal As String = CStr(SetupInfoTemp.F4tName)

                                ChangeMain.Address(axMbaxp1, ControlMain, SetupInfoTemp, StartingLabel)

                                ' reset count ...
                                SerialComsFinished = 0

                                If (MainStartup.AddNewF4T = True) Then

                                    ' ... we know if we're in single mode or not ...
                                    MainStartup.AddNewF4T = False

                                End If

                            End If

                        End If

                    Else
                        axMbaxp1.get_Register(e.handle, 0)
                    End If

                End If

            End If


        Catch ex As Exception
            ' Any exception, including an out-of-range ComPortArray index or a missing label, is
            ' logged to both logs and shown in a message box on the default desktop, which blocks
            ' this handler until it is dismissed. ByRef values keep whatever was set before the
            ' throw.
            Dim logging As String =
                        $"{DateTime.Now:yyyy-MM-dd HH:mm:ss.fff}: " &
                        $"CommOK: Exception for {AxMbaxp.Name}: {ex.ToString}"

            MainStartup.Instance.BufferLogMessage(
                        logging,
                        AxMbaxp.Name,
                        $"CommOK_{AxMbaxp.Name}"
                    )
            MainStartup.Instance.AddToInMemoryLog(logging)
            MessageBox.Show(ex.Message, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

        End Try

    End Sub

    ''' <summary>
    ''' Joins every digit of the input in order: "COM12" gives "12", "a1b2" gives "12", and no
    ''' digits gives "". A Nothing input makes Regex.Matches throw.
    ''' </summary>
    Public Shared Function FilterNumbers(input As String) As String

        Dim regex As New Regex("\d")
        Dim matches As MatchCollection = regex.Matches(input)
        Dim NumString As String = ""

        For Each match As Match In matches
            NumString &= match.Value
        Next

        Return NumString

    End Function

End Class
