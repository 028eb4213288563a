Imports MBAXPLib

Partial Public Class GetProfileValues
    ''' <summary>
    ''' Carries the outcome of one StartPolling run between its steps; being a value type, it is
    ''' passed ByRef to the helpers so their changes to CommunicationOK and ErrorCode reach the
    ''' caller.
    ''' </summary>
    Private Structure PollingResult
        Public CommunicationOK As Boolean
        Public AlreadyConnected As Boolean
        ''' <summary>
        ''' Keys 1 to 50, each mapped to an action that marks that controller's grid row offline;
        ''' filled by CreateControllerMappings and run through ExecuteControllerMapping.
        ''' </summary>
        Public ControllerMappings As Dictionary(Of Integer, Action)
        Public ErrorCode As Integer
        Public DiagnosticInfo As String
    End Structure

    ''' <summary>
    ''' Returns True only when the port connected, the family reads succeeded and the polling slots
    ''' were defined; any exception from a step goes to HandlePollingException and gives False.
    ''' ControllerExists decides whether a failure also marks the controller's grid row red and
    ''' offline.
    ''' </summary>
    Public Shared Function StartPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ControlForm As Control1, SetupGraph As SetupGraph, DataLogSetup As DataLogSetup, ProfileEditor As ProfileEditor, ControllerExists As Boolean) As Boolean
        Try
            ' Runs first because it adds the grid rows, passes the license key once and builds the
            ' offline actions that the failure handlers below invoke.
            Dim result As PollingResult = InitializePolling(ComPort, SetupInfoTemp, ControllerExists)

            ' On False the handlers inside EstablishConnection have already shown their messages
            ' and marked the row, so nothing more is done here; the zero-register probe path
            ' returns without either.
            If Not EstablishConnection(ComPort, SetupInfoTemp, ControllerExists, result, ControlMain) Then
                Return False
            End If

            If Not SetupControllerCommunication(ComPort, SetupInfoTemp, ControlMain, ControlForm, SetupGraph, DataLogSetup, ProfileEditor, result) Then
                ' Forced False because the setup helpers can return False without clearing the
                ' True that EstablishConnection set; UpdateUserInterface then marks the row red.
                result.CommunicationOK = False
                UpdateUserInterface(SetupInfoTemp, ControllerExists, result)
                Return False
            End If

            ' Defines recurring reads only after a successful setup; channel 8 reaches here with
            ' CommunicationOK True, but SetupRegisterPolling defines no slots for it.
            SetupRegisterPolling(ComPort, SetupInfoTemp, ControlMain, result.CommunicationOK)
            UpdateUserInterface(SetupInfoTemp, ControllerExists, result)

            ' True here means UpdateUserInterface has just enabled the row and coloured it black.
            Return result.CommunicationOK

        Catch ex As Exception
            ' The message joins DiagnosticCode, DiagnosticCode2 and F4tNumber, telling which read
            ' stage had been reached when the exception was thrown.
            HandlePollingException(ex, ControlMain, SetupInfoTemp)
            Return False
        End Try
    End Function

#Region "Initialization Methods"

    ''' <summary>
    ''' Starts every field at its failure value, so a caller that returns early reports no
    ''' communication and error code 0.
    ''' </summary>
    Private Shared Function InitializePolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControllerExists As Boolean) As PollingResult
        Dim result As New PollingResult With {
            .CommunicationOK = False,
            .AlreadyConnected = False,
            .ControllerMappings = New Dictionary(Of Integer, Action),
            .ErrorCode = 0,
            .DiagnosticInfo = ""
        }

        ' Initialize Main Form DataGrid
        InitializeDataGridRows()

        ' Initialize Serial Port
        InitializeLicense(ComPort)

        ' Initialize controller mappings
        CreateControllerMappings(result.ControllerMappings)

        Return result
    End Function

    ''' <summary>
    ''' Adds one blank row of nine cells to DataGridView1 and one of eight to WebGridView2 on each
    ''' call, so every StartPolling run grows both grids by one row; any exception from either grid
    ''' is discarded.
    ''' </summary>
    Private Shared Sub InitializeDataGridRows()
        Try
            Dim dataRow() As String = {"", "", "", "", "", "", "", "", ""}
            MainStartup.DataGridView1.Rows.Add(dataRow)

            Dim dataRow2() As String = {"", "", "", "", "", "", "", ""}
            MainStartup.WebGridView2.Rows.Add(dataRow2)
        Catch ex As Exception
            ' Ignore errors during initialization
        End Try
    End Sub

    ''' <summary>
    ''' LicenseFlag is kept on MainStartup, so the key is passed here only until the flag is set,
    ''' however many controllers are polled; the reconnect paths elsewhere pass it again directly.
    ''' </summary>
    Private Shared Sub InitializeLicense(ComPort As AxMBAXPLib.AxMbaxp)
        If Not MainStartup.LicenseFlag Then
            ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
            MainStartup.LicenseFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Builds all fifty actions up front instead of branching at failure time;
    ''' ExecuteControllerMapping looks one up by F4tNumber, so a number outside 1 to 50 finds no key
    ''' and nothing happens.
    ''' </summary>
    Private Shared Sub CreateControllerMappings(controllerMappings As Dictionary(Of Integer, Action))
        For i As Integer = 1 To 50
            ' Without this copy every lambda would read the shared loop variable after the loop
            ' has finished; with it, the action for key 7 writes row index 6 and the field
            ' ControllerExists7.
            Dim controllerNumber As Integer = i ' Capture for closure
            controllerMappings(i) = Sub()
                                        Try
                                            ' Controllers 1 to 12 read F4tName from the
                                            ' MainStartup field named SetupInfo<n> by reflection.
                                            ' Controllers 13 to 50 keep the name in the row. A
                                            ' missing field makes GetField return Nothing, the
                                            ' call throws, and the Catch skips the remaining steps
                                            ' for that controller.
                                            If controllerNumber <= 12 Then
                                                MainStartup.DataGridView1.Rows(controllerNumber - 1).Cells("F4tName").Value = MainStartup.GetType().GetField(String.Format("SetupInfo{0}", controllerNumber)).GetValue(MainStartup).F4tName
                                            End If
                                            ' The row index is controllerNumber - 1, so controller
                                            ' 1 uses the grid's first row; a missing row throws
                                            ' into the same Catch.
                                            MainStartup.DataGridView1.Rows(controllerNumber - 1).Cells("NetworkAddress").Value = "Off Line"
                                            ' Sets the matching ControllerExists<n> field on
                                            ' MainStartup to False by reflection.
                                            MainStartup.GetType().GetField(String.Format("ControllerExists{0}", controllerNumber)).SetValue(MainStartup, False)
                                        Catch ex As Exception
                                            ' Ignore errors for invalid controller numbers
                                        End Try
                                    End Sub
        Next
    End Sub

#End Region

#Region "Connection Methods"

    ''' <summary>
    ''' Returns True only when the port is connected and GetLastError gives 0 or 34; on True it sets
    ''' CommunicationOK and enables the login menu item. The error handlers write their code and
    ''' flags into the ByRef result.
    ''' </summary>
    Private Shared Function EstablishConnection(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControllerExists As Boolean, ByRef result As PollingResult, ControlMain As Main1) As Boolean
        ' Taken before any probe, so result shows whether the port was already open when polling
        ' began.
        result.AlreadyConnected = ComPort.IsConnected()

        ' When not yet connected, a one-register probe of slave 1, register 0 is queued on slot 0
        ' and run once. If the probe answers with a non-zero register, the function goes on to the
        ' error check below. A zero register returns False, with no message. Only a
        ' failed probe falls through to reopen the connection.
        If Not ComPort.IsConnected() Then
            ' Initial Communication Setup
            ComPort.GetLastError()
            ComPort.ReadHoldingRegisters(0, 1, 0, 1, 25)
            ComPort.UpdateOnce(0)

            If WaitFor.F4CommOK(ComPort) Then
                If ComPort.get_Register(0, 0) = 0 Then
                    Return False
                End If
            Else
                ComPort.get_Register(0, 0)
                ' The key is passed again before reopening, whatever LicenseFlag holds.
                ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
                ComPort.OpenConnection()
            End If
        End If

        ' Checked again because the probe path may have reopened the port; a port still closed
        ' goes to HandleConnectionFailure, which reads the error code itself.
        If Not ComPort.IsConnected() Then
            HandleConnectionFailure(ComPort, SetupInfoTemp, ControllerExists, result, ControlMain)
            Return False
        End If

        ' Any code other than 0 or 34 ends in HandleCommunicationError even though the port
        ' reports connected.
        Dim errorCode As Integer = ComPort.GetLastError()
        Select Case errorCode
            Case 0, 34 ' No error or only brk error
                result.CommunicationOK = True
                MainStartup.LoginMenuItem1.Enabled = True
                Return True
            Case Else
                HandleCommunicationError(ComPort, SetupInfoTemp, ControllerExists, result, errorCode)
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Shows a message chosen by the last error code, then, for an existing controller, colours its
    ''' row red and runs its offline action; result.ErrorCode keeps the code for the caller.
    ''' </summary>
    Private Shared Sub HandleConnectionFailure(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControllerExists As Boolean, ByRef result As PollingResult, ControlMain As Main1)
        Dim errorCode As Integer = ComPort.GetLastError()

        Select Case errorCode
            Case 47 'CPE_PortNotExist
                MessageBox.Show(ControlMain, "COM Port could not be opened." & vbCrLf & vbCrLf & "It either does not exist, or is already in use by another program.", "Serial Port Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                MessageBox.Show("Setup Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            Case 34 'TCPCE Connect Failed Error
                MessageBox.Show(CStr(SetupInfoTemp.F4tName & " TCP/IP connection failed." & vbCrLf & vbCrLf & "Please check the network cable and verify that the IP address and subnet match the device."), "TCP/IP Connection Failed", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            ' Codes other than 47 and 34 show the number itself in the message.
            Case Else
                MessageBox.Show(ControlMain, $"Connection failed with unexpected error code: {errorCode}" & vbCrLf & vbCrLf & "Please note this error code and contact support if the problem persists.", "Connection Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

        ' Only a controller already in the grid has a row to mark; F4tNumber picks both the row
        ' and the mapping key.
        If ControllerExists Then
            UpdateControllerStatus(SetupInfoTemp, False, Color.Red)
            ExecuteControllerMapping(result.ControllerMappings, SetupInfoTemp.F4tNumber)
        End If

        result.CommunicationOK = False
        result.ErrorCode = errorCode
    End Sub


    ''' <summary>
    ''' Unlike HandleConnectionFailure, only code 47 shows a message here; every other code marks
    ''' the row without one.
    ''' </summary>
    Private Shared Sub HandleCommunicationError(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControllerExists As Boolean, ByRef result As PollingResult, errorCode As Integer)
        Select Case errorCode
            Case 47 'CPE_PortNotExist
                ' Connection.ToString with "Port" replaced by "COM" gives the port label shown in
                ' the message.
                MessageBox.Show($"{ComPort.Connection.ToString.Replace("Port", "COM")} Port could not be opened. The COM port does not exist or is being used by another application!")
        End Select

        If ControllerExists Then
            UpdateControllerStatus(SetupInfoTemp, False, Color.Red)
            ExecuteControllerMapping(result.ControllerMappings, SetupInfoTemp.F4tNumber)
        End If

        result.CommunicationOK = False
        result.ErrorCode = errorCode
    End Sub

#End Region

#Region "Controller Setup Methods"

    ''' <summary>
    ''' Clears CommError and sets DiagnosticCode 1 before branching, so the diagnostic fields
    ''' describe only this attempt. The channel number picks the family: 0 F4T, 1 to 3 F4, 9 to 11
    ''' PM, 20 MC4T, while 8 succeeds with no reads at all.
    ''' </summary>
    Private Shared Function SetupControllerCommunication(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ControlForm As Control1, SetupGraph As SetupGraph, DataLogSetup As DataLogSetup, ProfileEditor As ProfileEditor, ByRef result As PollingResult) As Boolean
        ControlMain.CommError = False
        ControlMain.DiagnosticCode = 1

        Select Case SetupInfoTemp.F4ChannelNumber
            Case 0 ' Dogs Bone
                Return SetupF4TController(ComPort, SetupInfoTemp, ControlMain, SetupGraph, result)
            Case 1 To 3
                Return SetupF4Controller(ComPort, SetupInfoTemp, ControlMain, ControlForm, DataLogSetup, SetupGraph, ProfileEditor, result)
            Case 9 To 11 ' PM Controllers
                Return SetupPMController(ComPort, SetupInfoTemp, ControlMain, ControlForm, DataLogSetup, SetupGraph, ProfileEditor, result)

            Case 8 'Mixed Process
                Return True
            Case 20 ' MC4T
                Return SetupMCT4Controller(ComPort, SetupInfoTemp, ControlMain, SetupGraph, result)

            ' Any other channel number, such as 4 or 15, shows the message and fails; CommError
            ' was set False at the top, so the condition holds and the message always appears.
            Case Else
                If Not ControlMain.CommError OrElse Not result.CommunicationOK Then
                    MessageBox.Show("Open Connection Error, Check Serial Cable, Baud Rate, Modbus Slave Address, PC COM Port Number.")
                End If
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Validation must pass before any of the six reads; each read writes its values only when its
    ''' own wait succeeds, so a slow answer leaves older values in place while the function still
    ''' returns True.
    ''' </summary>
    Private Shared Function SetupF4TController(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupGraph As SetupGraph, ByRef result As PollingResult) As Boolean
        Try
            ' Validate communication
            If Not ValidateF4TCommunication(ComPort, SetupInfoTemp, ControlMain, result) Then
                Return False
            End If

            ' Read all controller data
            ReadF4TModelInformation(ComPort, SetupInfoTemp, ControlMain)
            ReadF4TSoftwareVersion(ComPort, SetupInfoTemp, ControlMain)
            ReadF4TProcessValues(ComPort, SetupInfoTemp, ControlMain)
            ReadF4TProfileConfiguration(ComPort, SetupInfoTemp, ControlMain)
            ReadF4TEventConfiguration(ComPort, SetupInfoTemp, ControlMain)
            ReadF4TRealTimeClock(ComPort, SetupInfoTemp, ControlMain)

            Return True

        Catch ex As Exception
            ' result is ByRef, so this reaches StartPolling, which also forces the flag False on
            ' this path.
            result.CommunicationOK = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Waits first for slot 0 to be idle, since the probe from EstablishConnection uses the same
    ''' slot, then checks the units register.
    ''' </summary>
    Private Shared Function ValidateF4TCommunication(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ByRef result As PollingResult) As Boolean
        ' A timeout here returns False with no message; DiagnosticCode2 gets the 0 passed in.
        If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
            Return False
        End If

        Return ValidateUnitsReading(ComPort, SetupInfoTemp, ControlMain)
    End Function

    ''' <summary>
    ''' Returns True when register 1328 reads non-zero, after at most one close and reopen of the
    ''' port; zero both times shows a timeout message, sets CommError and puts 5 in DiagnosticCode2.
    ''' </summary>
    Private Shared Function ValidateUnitsReading(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1) As Boolean
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1328, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
            Return False
        End If

        Dim UnitTest As Integer = ComPort.get_Register(0, 0)

        ' A zero reading is not accepted as an answer, so the connection is rebuilt and the read
        ' repeated once.
        If UnitTest = 0 Then
            ComPort.CloseConnection()
            ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
            ComPort.OpenConnection()

            ' If the reopen fails, UnitTest stays 0 and the timeout message below is shown.
            If ComPort.IsConnected() Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1328, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)

                If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
                    Return False
                End If

                UnitTest = ComPort.get_Register(0, 0)
            End If
        End If

        If UnitTest <> 0 Then
            ' The non-zero value is handed on as the units code; 15 and 30 are the values
            ' SetTemperatureUnits acts on.
            SetTemperatureUnits(UnitTest, ControlMain, SetupInfoTemp)
            Return True
        Else
            MessageBox.Show("Connection timeout error. Check network cable, F4T and PC addresses should be on same network.")
            ControlMain.CommError = True
            ControlMain.DiagnosticCode2 = 5
            Return False
        End If
    End Function

    ''' <summary>
    ''' Acts only while MainStartup.FirstTimeFlag is set, and clears the flag even for codes other
    ''' than 15 and 30, so the first controller fixes the units for all that follow. Example: a
    ''' first reading of 30 sets °F; a later controller reading 15 changes nothing.
    ''' </summary>
    Private Shared Sub SetTemperatureUnits(UnitTest As Integer, ControlMain As Main1, SetupInfoTemp As SetupInfo)
        If MainStartup.FirstTimeFlag Then
            MainStartup.FirstTimeFlag = False
            Select Case UnitTest
                Case 15
                    ' Chr(176) is the degree sign; AxisTitleL gets "Temperature " followed by the
                    ' same units text.
                    ControlMain.Units = Chr(176) & "C"
                    SetupInfoTemp.AxisTitleL = "Temperature " & ControlMain.Units
                Case 30
                    ControlMain.Units = Chr(176) & "F"
                    SetupInfoTemp.AxisTitleL = "Temperature " & ControlMain.Units
            End Select
        End If
    End Sub


    ''' <summary>
    ''' Register 603 serves as the liveness test: error codes 0, 4 and 10 with a non-zero value lead
    ''' to the information and clock reads and then F4SetupExit.SaveAdresses; a zero value fails
    ''' with no message and any other code shows its number.
    ''' </summary>
    Private Shared Function SetupF4Controller(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ControlForm As Control1, DataLogSetup As DataLogSetup, SetupGraph As SetupGraph, ProfileEditor As ProfileEditor, ByRef result As PollingResult) As Boolean
        Try
            ' Validate communication by reading controller identification data
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 603, 1, 25)
            ComPort.UpdateOnce(0)

            If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
                Return False
            End If

            Dim Realtest As Integer = ComPort.get_Register(0, 0)
            ' Taken after the wait, so it follows this read rather than the earlier probe.
            Dim errorCode As Integer = ComPort.GetLastError()

            ' Check for successful communication (errorCode of 0, 4, or 10 acceptable)
            Select Case errorCode
                Case 0, 4, 10
                    If Realtest <> 0 Then
                        ReadF4ControllerInformation(ComPort, SetupInfoTemp, ControlMain)
                        ReadF4RealTimeClock(ComPort, SetupInfoTemp, ControlMain)
                        ' A new DataLogSettings is built on every call, so SaveAdresses never
                        ' receives settings from an earlier call of this method.
                        Dim NewDataLogSettings As New DataLogSettings()
                        F4SetupExit.SaveAdresses(ComPort, ControlMain, SetupInfoTemp, ControlForm, DataLogSetup, SetupGraph, ProfileEditor, NewDataLogSettings)
                        Return True
                    Else
                        Return False
                    End If
                Case Else
                    MessageBox.Show($"{SetupInfoTemp.F4tName} Read Timeout Error Code: {errorCode}")
                    Return False
            End Select

        Catch ex As Exception
            ' Exceptions return False without touching result; StartPolling clears CommunicationOK
            ' itself on this path.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same probe pattern as the other families, but at register 2308 plus RuiOffset, with a longer
    ''' wait and a second try at another register before giving up. Example: RuiOffset 0 probes
    ''' 2308, RuiOffset 100 probes 2408.
    ''' </summary>
    Private Shared Function SetupPMController(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ControlForm As Control1, DataLogSetup As DataLogSetup, SetupGraph As SetupGraph, ProfileEditor As ProfileEditor, ByRef result As PollingResult) As Boolean
        Try
            ' Validate communication by reading temperature units (same pattern as F4controller)
            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2308 + SetupInfoTemp.RuiOffset, 1, 25)
            ComPort.UpdateOnce(0)

            ' PM Controllers can take longer to respond - add significant delay for PM controllers
            Dim timeoutCount As Integer = CInt(MainStartup.TimeoutCount + 300000) ' Add significant timeout for PM controllers
            If Not WaitForComPortReady(ComPort, ControlMain, 0, timeoutCount) Then
                Return False
            End If

            Dim UnitTest As Integer = ComPort.get_Register(0, 0)
            ' ProfileUnits1 keeps this first reading, even 0, because the retry result below is
            ' not stored there.
            SetupInfoTemp.ProfileUnits1 = UnitTest

            ' Retry logic for PM units reading - PM controllers are slow to respond
            If UnitTest = 0 Then
                ' RetryPMUnitsRead returns 0 when its own wait fails, which leads on to
                ' ShowPMConnectionError.
                UnitTest = RetryPMUnitsRead(ComPort, SetupInfoTemp, ControlMain)
            End If

            ' If we successfully got units on second attempt, validate and read controller information
            If UnitTest <> 0 Then
                ' PM communication successful - read PM-specific controller information
                ReadPMControllerInformation(ComPort, SetupInfoTemp, ControlMain)
                Return True
            Else
                ShowPMConnectionError(ComPort, SetupInfoTemp)
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Data Reading Methods"

    ''' <summary>
    ''' The controller's identity (model, software, serial, date, PV types, sources and units), as
    ''' the reads at connect take it, for the Diagnostics menu of a station restored at start,
    ''' which never runs StartPolling.
    ''' </summary>
    Friend Shared Sub ReadIdentity(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Channel 8, 20 and any other number read nothing; the F4T branch leaves out the event and
        ' clock reads that SetupF4TController also makes.
        Select Case SetupInfoTemp.F4ChannelNumber
            Case 0
                ReadF4TModelInformation(ComPort, SetupInfoTemp, ControlMain)
                ReadF4TSoftwareVersion(ComPort, SetupInfoTemp, ControlMain)
                ReadF4TProcessValues(ComPort, SetupInfoTemp, ControlMain)
                ReadF4TProfileConfiguration(ComPort, SetupInfoTemp, ControlMain)
            Case 1 To 3
                ReadF4ControllerInformation(ComPort, SetupInfoTemp, ControlMain)
            Case 9 To 11
                ReadPMControllerInformation(ComPort, SetupInfoTemp, ControlMain)
        End Select
    End Sub

    ''' <summary>
    ''' Clears ModelNumber first, so a failed wait leaves it empty instead of holding an earlier
    ''' controller's text.
    ''' </summary>
    Private Shared Sub ReadF4TModelInformation(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ControlMain.ModelNumber = ""
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16, 15, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            Dim Value(14) As String
            For i As Integer = 0 To 14
                ' Each of the 15 registers from 16 becomes one character through Chr and is
                ' appended in order; a register holding 65 adds "A".
                Value(i) = Chr(ComPort.get_Register(0, i))
                ControlMain.ModelNumber &= Value(i)
            Next
            ' DiagnosticCode steps from 2 to 7 across the F4T reads, so the code in
            ' HandlePollingException tells which read last finished.
            ControlMain.DiagnosticCode = 2
        End If
    End Sub

    Private Shared Sub ReadF4TSoftwareVersion(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Reads 12 registers from 4 but uses only offsets 0, 2, 4, 8 and 10.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4, 12, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            Dim Value1 As Integer = ComPort.get_Register(0, 0)
            Dim Value2 As Integer = ComPort.get_Register(0, 2)
            Dim Value3 As Integer = ComPort.get_Register(0, 4)
            ControlMain.SerialNumber = ComPort.get_Register(0, 8).ToString
            ControlMain.DateofMan = ComPort.get_Register(0, 10).ToString
            ' D2 and D4 pad with zeros: values 1, 5 and 12 give "01:05:0012".
            ControlMain.SoftwareRev = String.Format("{0:D2}:{1:D2}:{2:D4}", Value1, Value2, Value3)
            ControlMain.DiagnosticCode = 3
        End If
    End Sub

    Private Shared Sub ReadF4TProcessValues(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Reads 16 registers from 16640; only the even offsets are used, giving eight values.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16640, 16, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            Dim pvTypeTemp(7) As Integer
            For i2 As Integer = 0 To 7
                ' Offsets 0, 2, ..., 14 fill entries 0 to 7: entries 0 to 3 are the types of PV1
                ' to PV4 and entries 4 to 7 their sources.
                pvTypeTemp(i2) = ComPort.get_Register(0, i2 * 2)
            Next

            For j As Integer = 0 To 3
                SetPVType(ControlMain, j + 1, pvTypeTemp(j))
                ' The source of PV j+1 is entry j+4; for PV1 that is register offset 8.
                SetPVSource(ControlMain, j + 1, pvTypeTemp(j + 4))
            Next
            ControlMain.DiagnosticCode = 4
        End If
    End Sub

    ''' <summary>
    ''' Depends on ControlMain.Units having been set by the units check before, since codes 1540 and
    ''' 1541 copy it.
    ''' </summary>
    Private Shared Sub ReadF4TProfileConfiguration(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16536, 8, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            Dim unitTemp(3) As Integer
            For y As Integer = 0 To 3
                ' Even offsets 0, 2, 4 and 6 hold the units codes of PV1 to PV4.
                unitTemp(y) = ComPort.get_Register(0, y * 2)
                SetPVUnits(ControlMain, SetupInfoTemp, y + 1, unitTemp(y))
            Next
            ControlMain.DiagnosticCode = 5
        End If
    End Sub

    Private Shared Sub ReadF4TEventConfiguration(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Unlike the other F4T reads, this one uses UpdateRate1.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16544, 8, MainStartup.UpdateRate1)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            ' Even offsets 0, 2, 4 and 6 give the four input event values.
            ControlMain.InputEvent1Status = ComPort.get_Register(0, 0)
            ControlMain.InputEvent2Status = ComPort.get_Register(0, 2)
            ControlMain.InputEvent3Status = ComPort.get_Register(0, 4)
            ControlMain.InputEvent4Status = ComPort.get_Register(0, 6)
            ControlMain.DiagnosticCode = 6
        End If
    End Sub

    Private Shared Sub ReadF4TRealTimeClock(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Uses a fixed rate of 500 instead of a MainStartup rate; values sit at even offsets, hour
        ' at 0 through year at 10.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 14664, 12, 500)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            ControlMain.RTCHour = CInt(ComPort.get_Register(0, 0))
            ControlMain.RTCMinute = CInt(ComPort.get_Register(0, 2))
            ControlMain.RTCSecond = CInt(ComPort.get_Register(0, 4))
            ControlMain.RTCMonth = CInt(ComPort.get_Register(0, 6))
            ControlMain.RTCDay = CInt(ComPort.get_Register(0, 8))
            ControlMain.RTCYear = CInt(ComPort.get_Register(0, 10))

            ControlMain.DiagnosticCode = 7
            ' Called only after a successful read, so on a failed wait the date and time strings
            ' and DiagRowNumber keep their earlier values.
            UpdateRTCDisplay(ControlMain, SetupInfoTemp)
        End If
    End Sub

    ''' <summary>
    ''' F4 units keep their data in consecutive registers, unlike the F4T stride of two: 11
    ''' registers from 0, with offsets 6 and 7 unused.
    ''' </summary>
    Private Shared Sub ReadF4ControllerInformation(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 0, 11, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            ControlMain.ModelNumber = ComPort.get_Register(0, 0)
            Dim SNum1 As Integer = ComPort.get_Register(0, 1)
            Dim Snum2 As Integer = ComPort.get_Register(0, 2)
            Dim ProgramId As Integer = ComPort.get_Register(0, 3)
            Dim ProgramRev As Integer = ComPort.get_Register(0, 4)
            Dim DateOfMan As Integer = ComPort.get_Register(0, 5)
            Dim Type1 As Integer = ComPort.get_Register(0, 8)
            Dim Type2 As Integer = ComPort.get_Register(0, 9)
            Dim Type3 As Integer = ComPort.get_Register(0, 10)

            ' The two parts are joined as decimal text with no separator: 12 and 345 give "12345".
            ControlMain.SerialNumber = SNum1.ToString & Snum2.ToString
            ControlMain.SoftwareRev = String.Format("SW ID# {0} REV# {1}", ProgramId, ProgramRev)
            ControlMain.DateofMan = DateOfMan.ToString

            SetF4InputType(ControlMain, 1, Type1)
            SetF4InputType(ControlMain, 2, Type2)
            SetF4InputType(ControlMain, 3, Type3)
            ' Sets DiagnosticCode 1 on success; ReadF4RealTimeClock then sets 2.
            ControlMain.DiagnosticCode = 1
        End If
    End Sub

    Private Shared Sub ReadF4RealTimeClock(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Six consecutive registers from 1916 hold hour, minute, second, month, day and year in
        ' that order.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1916, 6, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            ControlMain.RTCHour = ComPort.get_Register(0, 0)
            ControlMain.RTCMinute = ComPort.get_Register(0, 1)
            ControlMain.RTCSecond = ComPort.get_Register(0, 2)
            ControlMain.RTCMonth = ComPort.get_Register(0, 3)
            ControlMain.RTCDay = ComPort.get_Register(0, 4)
            ControlMain.RTCYear = ComPort.get_Register(0, 5)
            ControlMain.DiagnosticCode = 2
            UpdateRTCDisplay(ControlMain, SetupInfoTemp)
        End If
    End Sub

#End Region

#Region "MCT4 Controller Methods"

    ''' <summary>
    ''' Only validates the link and sets the units; no identity or clock reads are made for this
    ''' family.
    ''' </summary>
    Private Shared Function SetupMCT4Controller(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, SetupGraph As SetupGraph, ByRef result As PollingResult) As Boolean
        Try
            ' Validate communication by reading PV data (same as F4TController)
            If Not ValidateMC4TCommunication(ComPort, SetupInfoTemp, ControlMain, result) Then
                Return False
            End If

            Return True

        Catch ex As Exception
            result.CommunicationOK = False
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Waits for slot 0 to be idle before the check, as ValidateF4TCommunication does.
    ''' </summary>
    Private Shared Function ValidateMC4TCommunication(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, ByRef result As PollingResult) As Boolean
        If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
            Return False
        End If

        Return ValidatePVReading(ComPort, SetupInfoTemp, ControlMain)
    End Function

    ''' <summary>
    ''' Checks register 36 for a non-zero value, rebuilding the connection and reading once more on
    ''' zero; a final zero shows the timeout message and sets CommError and DiagnosticCode2 5.
    ''' </summary>
    Private Shared Function ValidatePVReading(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1) As Boolean
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 36, 1, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
            Return False
        End If

        Dim UnitTest As Integer = ComPort.get_Register(0, 0)

        If UnitTest = 0 Then
            ComPort.CloseConnection()
            ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
            ComPort.OpenConnection()

            If ComPort.IsConnected() Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1328, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)

                If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
                    Return False
                End If

                UnitTest = ComPort.get_Register(0, 0)
            End If
        End If

        If UnitTest <> 0 Then
            SetTemperatureMC4TUnits(UnitTest, ControlMain, SetupInfoTemp)
            Return True
        Else
            MessageBox.Show("Connection timeout error. Check network cable, F4T and PC addresses should be on same network.")
            ControlMain.CommError = True
            ControlMain.DiagnosticCode2 = 5
            Return False
        End If
    End Function

    ''' <summary>
    ''' UnitTest is replaced by 30 before the Select, so the first call sets °F whatever the device
    ''' answered; later calls change nothing because FirstTimeFlag is cleared.
    ''' </summary>
    Private Shared Sub SetTemperatureMC4TUnits(UnitTest As Integer, ControlMain As Main1, SetupInfoTemp As SetupInfo)
        If MainStartup.FirstTimeFlag Then
            MainStartup.FirstTimeFlag = False
            UnitTest = 30
            Select Case UnitTest
                Case 15
                    ControlMain.Units = Chr(176) & "C"
                    SetupInfoTemp.AxisTitleL = "Temperature " & ControlMain.Units
                Case 30
                    ControlMain.Units = Chr(176) & "F"
                    SetupInfoTemp.AxisTitleL = "Temperature " & ControlMain.Units
            End Select
        End If
    End Sub


#End Region

#Region "PM Controller Helper Methods"

    ''' <summary>
    ''' Second try for PM units: makes sure the control is enabled and connected, reads one register
    ''' at 2970 plus RuiOffset, and returns its value, or 0 when the wait fails.
    ''' </summary>
    Private Shared Function RetryPMUnitsRead(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1) As Integer
        ' Ensure port is enabled for read operations
        ComPort.Enabled = True

        ' Ensure connection is active before reading
        If Not ComPort.IsConnected() Then
            ComPort.OpenConnection()
        End If

        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2970 + SetupInfoTemp.RuiOffset, 1, 25)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            ControlMain.DiagnosticCode = 1
            Return ComPort.get_Register(0, 0)
        Else
            Return 0
        End If
    End Function

    Private Shared Sub ReadPMControllerInformation(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ' Reads 11 registers from 4 plus RuiOffset but keeps only the first; the one-register read
        ' at 14 plus RuiOffset runs only if this one succeeded.
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 4 + SetupInfoTemp.RuiOffset, 11, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)

        If WaitFor.F4CommOK(ComPort) Then
            Dim ProgramRev As Integer = ComPort.get_Register(0, 0)
            ControlMain.DiagnosticCode = 2

            ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 14 + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)

            If WaitFor.F4CommOK(ComPort) Then
                Dim RUIYYWW As Integer = ComPort.get_Register(0, 0)
                ' No serial is read for PM units, so SerialNumber is set to "0"; a reading of 2315
                ' shows as "2315(YYWW)".
                ControlMain.SerialNumber = "0"
                ControlMain.SoftwareRev = String.Format("REV# {0}", ProgramRev)
                ControlMain.DateofMan = String.Format("{0}(YYWW)", RUIYYWW)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gathers the last error code, baud rate, connection and controller name into one message for
    ''' the user.
    ''' </summary>
    Private Shared Sub ShowPMConnectionError(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo)
        Dim ErrorCode As Integer = ComPort.GetLastError()
        Dim Temp As String = ComPort.BaudRate.ToString
        Dim Temp2 As String = ComPort.Connection.ToString
        Dim Temp3 As String = ComPort.Name.ToString
        Dim Temp4 As String = SetupInfoTemp.F4tName

        MessageBox.Show("PM Connection Error: Check Serial Cable, Baud Rate, Modbus Slave Address, PC COM Port Number. " &
                       $"Error Code: {ErrorCode}, Baud Rate: {Temp}, Com: {Temp2}, Controller: {Temp4}")
    End Sub

#End Region

#Region "Register Polling Setup Methods"

    ''' <summary>
    ''' Returns at once on failure, so no slots are defined for a controller that did not answer;
    ''' channel 8 and unlisted numbers define none either.
    ''' </summary>
    Private Shared Sub SetupRegisterPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1, communicationOK As Boolean)
        If Not communicationOK Then
            Return
        End If

        Select Case SetupInfoTemp.F4ChannelNumber
            Case 0 ' Dogs Bone
                SetupF4TRegisterPolling(ComPort, SetupInfoTemp, ControlMain)
            Case 1 To 3
                SetupF4RegisterPolling(ComPort, SetupInfoTemp, ControlMain)
            Case 9 To 11
                SetupPMRegisterPolling(ComPort, SetupInfoTemp, ControlMain)
            Case 20 ' MCT4
                SetupMCT4RegisterPolling(ComPort, SetupInfoTemp, ControlMain)
        End Select
    End Sub

    ''' <summary>
    ''' Defines slots 6, 7, 8, 11, 13, 14 and 15 with addresses taken from ControlMain properties,
    ''' then enables each; slot 13 runs at UpdateRate2 plus 1000.
    ''' </summary>
    Private Shared Sub SetupF4TRegisterPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        If SetupInfoTemp.ProfileUsed Then
            ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStatusAddr, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(7, SetupInfoTemp.NetworkAddr, ControlMain.NumberFileStepsAddr, 10, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepNumberAddr, 12, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, ControlMain.StepTimeSecAddr, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus2Addr, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, ControlMain.CurrentProfileAddr, 20, MainStartup.UpdateRate2 + 1000)

            ComPort.UpdateEnable(6)
            ComPort.UpdateEnable(7)
            ComPort.UpdateEnable(8)
            ComPort.UpdateEnable(11)
            ComPort.UpdateEnable(13)
            ComPort.UpdateEnable(14)
            ComPort.UpdateEnable(15)
        Else
            ' Without a profile the slots are switched off and the row's profile cells show NA.
            DisableProfilePolling(ComPort, SetupInfoTemp)
        End If
    End Sub

    ''' <summary>
    ''' F4 units get polling whether or not ProfileUsed is set, with shorter register counts than
    ''' F4T and no slots 7 or 15.
    ''' </summary>
    Private Shared Sub SetupF4RegisterPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStatusAddr, 1, MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, ControlMain.StepTimeSecAddr, 3, MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepNumberAddr, 2, MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr, 5, MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(13, SetupInfoTemp.NetworkAddr, ControlMain.CurrentProfileAddr, 10, MainStartup.UpdateRate2)

        ComPort.UpdateEnable(13)
        ComPort.UpdateEnable(11)
        ComPort.UpdateEnable(14)
        ComPort.UpdateEnable(6)
        ComPort.UpdateEnable(8)
    End Sub

    ''' <summary>
    ''' Every address is shifted by RuiOffset; slot 8 reads from StepTypeAddr where F4T and F4 use
    ''' StepNumberAddr, and slots 7 and 13 are not defined.
    ''' </summary>
    Private Shared Sub SetupPMRegisterPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        If SetupInfoTemp.ProfileUsed = True Then
            ComPort.ReadHoldingRegisters(14, SetupInfoTemp.NetworkAddr, ControlMain.ProfileStatusAddr + SetupInfoTemp.RuiOffset, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(8, SetupInfoTemp.NetworkAddr, ControlMain.StepTypeAddr + SetupInfoTemp.RuiOffset, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(11, SetupInfoTemp.NetworkAddr, ControlMain.StepTimeSecAddr + SetupInfoTemp.RuiOffset, 6, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(6, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus1Addr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate1)
            ComPort.ReadHoldingRegisters(15, SetupInfoTemp.NetworkAddr, ControlMain.AlarmStatus2Addr + SetupInfoTemp.RuiOffset, 1, MainStartup.UpdateRate1)

            ComPort.UpdateEnable(11)
            ComPort.UpdateEnable(14)
            ComPort.UpdateEnable(15)
            ComPort.UpdateEnable(6)
            ComPort.UpdateEnable(8)
        Else
            DisableProfilePolling(ComPort, SetupInfoTemp)
        End If
    End Sub

    Private Shared Sub SetupMCT4RegisterPolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo, ControlMain As Main1)
        If SetupInfoTemp.ProfileUsed Then
            ' A single slot, 180, reads 100 registers from address 0 at UpdateRate1; ReadMonitor
            ' also defines slot 180 for ADAM 6066 channel 13.
            ComPort.ReadHoldingRegisters(180, SetupInfoTemp.NetworkAddr, 0, 100, MainStartup.UpdateRate1)
            ComPort.UpdateEnable(180)
        Else
            DisableMCT4ProfilePolling(ComPort, SetupInfoTemp)
        End If
    End Sub

    ''' <summary>
    ''' Disables slots 6, 7, 8, 11, 14 and 15, leaving slot 13 as it was. The row at F4tNumber - 1
    ''' gets NA in six profile columns; a number with no row throws, which StartPolling's handler
    ''' reports.
    ''' </summary>
    Private Shared Sub DisableProfilePolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo)
        ComPort.UpdateDisable(7)
        ComPort.UpdateDisable(11)
        ComPort.UpdateDisable(14)
        ComPort.UpdateDisable(15)
        ComPort.UpdateDisable(6)
        ComPort.UpdateDisable(8)

        Dim row As DataGridViewRow = MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1)
        row.Cells("ProfileStatus").Value = "NA"
        row.Cells("CurrentStep").Value = "NA"
        row.Cells("StepTime").Value = "NA"
        row.Cells("ActiveProfile").Value = "NA"
        row.Cells("TotalTime").Value = "NA"
        row.Cells("StepNumber").Value = "NA"
    End Sub

    ''' <summary>
    ''' Same as DisableProfilePolling, but for the single MCT4 slot 180.
    ''' </summary>
    Private Shared Sub DisableMCT4ProfilePolling(ComPort As AxMBAXPLib.AxMbaxp, SetupInfoTemp As SetupInfo)
        ComPort.UpdateDisable(180)

        Dim row As DataGridViewRow = MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1)
        row.Cells("ProfileStatus").Value = "NA"
        row.Cells("CurrentStep").Value = "NA"
        row.Cells("StepTime").Value = "NA"
        row.Cells("ActiveProfile").Value = "NA"
        row.Cells("TotalTime").Value = "NA"
        row.Cells("StepNumber").Value = "NA"
    End Sub

#End Region

#Region "Utility Methods"

    ''' <summary>
    ''' Spins on IsBusy(0) for up to timeoutCount passes with no sleep; a timeoutCount of 0 means
    ''' MainStartup.TimeoutCount. Example: a count of 3 with the slot busy throughout gives j = 1,
    ''' 2, 3 and returns False at 3 after writing diagnosticCode to DiagnosticCode2. An idle slot,
    ''' or a count of 0 or less after the default, returns True at once.
    ''' </summary>
    Private Shared Function WaitForComPortReady(ComPort As AxMBAXPLib.AxMbaxp, ControlMain As Main1, diagnosticCode As Integer, Optional timeoutCount As Integer = 0) As Boolean
        If timeoutCount = 0 Then
            timeoutCount = CInt(MainStartup.TimeoutCount)
        End If

        Dim j As Integer = 0
        ' Only slot 0 is checked, which matches the one-off reads on slot 0 and not the polled
        ' slots.
        Do While ComPort.IsBusy(0) AndAlso j < timeoutCount
            j += 1
            If j = timeoutCount Then
                ControlMain.DiagnosticCode2 = diagnosticCode
                Return False
            End If
        Loop
        Return True
    End Function

    ''' <summary>
    ''' pvNumber outside 1 to 4 is ignored; the lookup of the description happens first regardless.
    ''' </summary>
    Private Shared Sub SetPVType(ControlMain As Main1, pvNumber As Integer, typeCode As Integer)
        Dim pvTypeDescription As String = GetPVTypeDescription(typeCode)

        Select Case pvNumber
            Case 1 : ControlMain.PVType1 = pvTypeDescription
            Case 2 : ControlMain.PVType2 = pvTypeDescription
            Case 3 : ControlMain.PVType3 = pvTypeDescription
            Case 4 : ControlMain.PVType4 = pvTypeDescription
        End Select
    End Sub

    ''' <summary>
    ''' Unlisted codes, including 0, give "Unknown".
    ''' </summary>
    Private Shared Function GetPVTypeDescription(typeCode As Integer) As String
        Select Case typeCode
            Case 61 : Return "None"
            Case 142 : Return "Analog Input"
            Case 22 : Return "Current"
            Case 161 : Return "Cool Power"
            Case 160 : Return "Heat Power"
            Case 73 : Return "Power"
            Case 238 : Return "Linearization"
            Case 240 : Return "Math"
            Case 241 : Return "Process Value"
            Case 242 : Return "Set Point Closed"
            Case 243 : Return "Set Point Open"
            Case 245 : Return "Variable"
            Case 10001 : Return "Condition"
            Case 1740 : Return "Encoder"
            Case 1779 : Return "Profile Number"
            Case 1795 : Return "Cascade Cool Power"
            Case 1794 : Return "Cascade Heat Power"
            Case 1796 : Return "Cascade Power"
            Case 1797 : Return "Cascade Set Point Closed"
            Case 1798 : Return "Cascade Set Point Open"
            Case Else : Return "Unknown"
        End Select
    End Function

    Private Shared Sub SetPVSource(ControlMain As Main1, pvNumber As Integer, sourceCode As Integer)
        Dim sourceDescription As String = GetPVSourceDescription(sourceCode)

        Select Case pvNumber
            Case 1 : ControlMain.PVSource1 = sourceDescription
            Case 2 : ControlMain.PVSource2 = sourceDescription
            Case 3 : ControlMain.PVSource3 = sourceDescription
            Case 4 : ControlMain.PVSource4 = sourceDescription
        End Select
    End Sub

    ''' <summary>
    ''' The tens digit picks the slot and the units digit the input: 23 gives "Slot 3 Input 3";
    ''' codes such as 5 or 0 fall to "Internal".
    ''' </summary>
    Private Shared Function GetPVSourceDescription(sourceCode As Integer) As String
        Select Case sourceCode
            Case 1 To 4 : Return $"Slot 1 Input {sourceCode}"
            Case 11 To 14 : Return $"Slot 2 Input {sourceCode - 10}"
            Case 21 To 24 : Return $"Slot 3 Input {sourceCode - 20}"
            Case 31 To 34 : Return $"Slot 4 Input {sourceCode - 30}"
            Case 41 To 44 : Return $"Slot 5 Input {sourceCode - 40}"
            Case 51 To 54 : Return $"Slot 6 Input {sourceCode - 50}"
            Case Else : Return "Internal"
        End Select
    End Function

    ''' <summary>
    ''' For codes 1540 and 1541 both the display text and the matching ProfileUnits field become
    ''' ControlMain.Units; other codes leave ProfileUnits untouched.
    ''' </summary>
    Private Shared Sub SetPVUnits(ControlMain As Main1, SetupInfoTemp As SetupInfo, pvNumber As Integer, unitsCode As Integer)
        Dim unitsDescription As String = GetPVUnitsDescription(unitsCode, ControlMain.Units)

        Select Case pvNumber
            Case 1
                ControlMain.PVUnits1 = unitsDescription
                If unitsCode = 1540 OrElse unitsCode = 1541 Then
                    SetupInfoTemp.ProfileUnits1 = ControlMain.Units
                End If
            Case 2
                ControlMain.PVUnits2 = unitsDescription
                If unitsCode = 1540 OrElse unitsCode = 1541 Then
                    SetupInfoTemp.ProfileUnits2 = ControlMain.Units
                End If
            Case 3
                ControlMain.PVUnits3 = unitsDescription
                If unitsCode = 1540 OrElse unitsCode = 1541 Then
                    SetupInfoTemp.ProfileUnits3 = ControlMain.Units
                End If
            Case 4
                ControlMain.PVUnits4 = unitsDescription
                If unitsCode = 1540 OrElse unitsCode = 1541 Then
                    SetupInfoTemp.ProfileUnits4 = ControlMain.Units
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The temperature text is passed in, so both codes show whichever °C or °F was set earlier; an
    ''' empty Units gives an empty description.
    ''' </summary>
    Private Shared Function GetPVUnitsDescription(unitsCode As Integer, temperatureUnits As String) As String
        Select Case unitsCode
            Case 61, 246 : Return "None"
            Case 1540, 1541 : Return temperatureUnits
            Case 73 : Return "%"
            Case 1538 : Return "%RH"
            Case 75 : Return "PRC"
            Case 22 : Return "mA"
            Case Else : Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Only 0 and 7 are named; any other value, such as 3, shows as "Universal Dual", and an
    ''' inputNumber outside 1 to 3 changes nothing.
    ''' </summary>
    Private Shared Sub SetF4InputType(ControlMain As Main1, inputNumber As Integer, inputType As Integer)
        Dim typeDescription As String

        Select Case inputType
            Case 0 : typeDescription = "None"
            Case 7 : typeDescription = "Universal Single"
            Case Else : typeDescription = "Universal Dual"
        End Select

        Select Case inputNumber
            Case 1 : ControlMain.F4InputType1 = typeDescription
            Case 2 : ControlMain.F4InputType2 = typeDescription
            Case 3 : ControlMain.F4InputType3 = typeDescription
        End Select
    End Sub

    Private Shared Sub UpdateRTCDisplay(ControlMain As Main1, SetupInfoTemp As SetupInfo)
        ' Numbers are not padded: hour 9, minute 5 and second 7 give "Time: 9:5:7".
        MainStartup.RTCDate = $"Date: {ControlMain.RTCMonth}/{ControlMain.RTCDay}/{ControlMain.RTCYear}"
        MainStartup.RTCTime = $"Time: {ControlMain.RTCHour}:{ControlMain.RTCMinute}:{ControlMain.RTCSecond}"
        ' DiagRowNumber gets the one-based controller number as text.
        MainStartup.DiagRowNumber = SetupInfoTemp.F4tNumber.ToString
    End Sub

    ''' <summary>
    ''' The row index is F4tNumber - 1; a missing row or column is swallowed, so a status update
    ''' never stops the polling sequence.
    ''' </summary>
    Private Shared Sub UpdateControllerStatus(SetupInfoTemp As SetupInfo, enabled As Boolean, foreColor As Color)
        Try
            Dim row As DataGridViewRow = MainStartup.DataGridView1.Rows(SetupInfoTemp.F4tNumber - 1)
            row.Cells("Enabled").Value = enabled
            row.Cells("NetworkAddress").Style.ForeColor = foreColor
        Catch ex As Exception

        End Try
    End Sub

    Private Shared Sub ExecuteControllerMapping(controllerMappings As Dictionary(Of Integer, Action), controllerNumber As Integer)
        Try
            ' The null-conditional treats a Nothing dictionary as having no key; the actions catch
            ' their own errors and anything else is swallowed here.
            If controllerMappings?.ContainsKey(controllerNumber) Then
                controllerMappings(controllerNumber)?.Invoke()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Success enables the row and colours it black for any controller; failure touches only
    ''' existing controllers, marking them red and running their offline action.
    ''' </summary>
    Private Shared Sub UpdateUserInterface(SetupInfoTemp As SetupInfo, ControllerExists As Boolean, result As PollingResult)
        If result.CommunicationOK Then
            UpdateControllerStatus(SetupInfoTemp, True, Color.Black)
        ElseIf ControllerExists Then
            UpdateControllerStatus(SetupInfoTemp, False, Color.Red)
            ExecuteControllerMapping(result.ControllerMappings, SetupInfoTemp.F4tNumber)
        End If
    End Sub

    Private Shared Sub HandlePollingException(ex As Exception, ControlMain As Main1, SetupInfoTemp As SetupInfo)
        MessageBox.Show($"{ex.Message} Code: {ControlMain.DiagnosticCode}{ControlMain.DiagnosticCode2}{SetupInfoTemp.F4tNumber}")
    End Sub

    ''' <summary>
    ''' Waits the given seconds while pumping Windows messages every 50 ms so the UI keeps
    ''' responding; 2 seconds gives about 40 passes. The body runs at least once, so 0 or a negative
    ''' value returns after about 50 ms, and the wait follows DateTime.Now, so a clock change alters
    ''' it.
    ''' </summary>
    Public Shared Sub Delay1(ByVal DelayInSeconds As Integer)
        Dim nDate0, nDate1 As DateTime
        Dim nResult As TimeSpan
        nDate0 = DateTime.Now.AddSeconds(DelayInSeconds)
        Do
            nDate1 = DateTime.Now
            nResult = nDate0.Subtract(nDate1)
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop Until nResult.TotalSeconds <= 0
    End Sub

    ''' <summary>
    ''' Connects and probes a monitor device, writes its grid row, and for MonitorDevice 2 defines
    ''' and enables the ADAM 6066 channel slots; returns whether the first device answered, and
    ''' False on any exception since the Catch leaves the default return value.
    ''' </summary>
    Public Shared Function ReadMonitor(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal MenuMgrTemp As MenuMgr) As Boolean
        Try
            Dim rowNumber As Short
            Dim F4Online As Boolean
            Dim BusDeviceOnline As Boolean
            Dim ErrorCode As Integer

            ' Outside edit mode a new row is added; in edit mode the last existing row is reused,
            ' because rowNumber is always the last index.
            If Not MainStartup.MonitorEdit Then
                Dim dataRow() As String = {"", "", "", "", "", "", "", "", ""}
                MainStartup.DataGridView1.Rows.Add(dataRow)
            End If
            rowNumber = CShort(MainStartup.DataGridView1.Rows.Count - 1)
            F4Online = False
            BusDeviceOnline = True

            ' Closing first makes the block below open the connection again.
            ComPort.CloseConnection()

            ' Check if ComPort is connected, if not, establish a connection
            If Not ComPort.IsConnected Then
                If Not MainStartup.LicenseFlag Then
                    ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
                    MainStartup.LicenseFlag = True
                End If
                ComPort.OpenConnection()
            End If

            ErrorCode = ComPort.GetLastError()
            ' A failed connection is marked offline on rowNumber.
            If ErrorCode <> 0 And ErrorCode <> 34 Then
                F4Online = False

                ' Update DataGridView cells based on the error code
                MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MainStartup.Menus.MonitorTabName
                MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Off Line"
                MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Style.ForeColor = Color.Red
                MainStartup.DataGridView1.Rows(rowNumber).Cells("Enabled").Value = False
            Else
                F4Online = True

                ' MonitorDevice 1 is probed at register 210 and every other device at register 4.
                If MenuMgrTemp.MonitorDevice = 1 Then
                    ComPort.ReadHoldingRegisters(0, MenuMgrTemp.MonitorNetworkAddr, 210, 1, MainStartup.UpdateRate0)
                Else
                    ComPort.ReadHoldingRegisters(0, MenuMgrTemp.MonitorNetworkAddr, 4, 1, MainStartup.UpdateRate0)
                End If
                ComPort.UpdateOnce(0)
                Dim Timeout As Integer = 0
                ' Busy-waits up to 5000000 passes; reaching the limit marks the device offline and
                ' leads to the message below.
                Do While ComPort.IsBusy(0) And Timeout < 5000000
                    Timeout = Timeout + 1
                    If Timeout = 5000000 Then
                        F4Online = False
                    End If
                Loop

                If F4Online = True Then
                    ' A zero reading also counts as offline, but shows no message and leaves the
                    ' row text to the section below.
                    If ComPort.get_Register(0, 0) = 0 Then
                        F4Online = False
                    End If
                Else
                    ' Reached only after the wait timed out; the row written is rowNumber, the one
                    ' chosen at the top.
                    MsgBox("Open Connection Error, Check Network Cable, F4T and PC addresses should be on the same Network. Stored F4T will not be activated.")
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MenuMgrTemp.MonitorTabName
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Off Line"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Style.ForeColor = Color.Red
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("Enabled").Value = False
                End If

                '-----------------------------------------'
                'Check if the second F4 should be polled  '
                '-----------------------------------------'
                If MenuMgrTemp.MonitorDevice = 1 And MainStartup.Menus.MonitorNetworkAddr2 <> 0 Then
                    ComPort.ReadHoldingRegisters(0, MenuMgrTemp.MonitorNetworkAddr2, 210, 1, MainStartup.UpdateRate0) 'test polling for second F4

                    ' The return of UpdateOnce is used as the start test: False skips the wait and
                    ' shows the not-detected message.
                    If ComPort.UpdateOnce(CShort(0)) Then
                        Timeout = 0
                        Do While ComPort.IsBusy(0) And Timeout < 5000000
                            Timeout = Timeout + 1
                            If Timeout = 5000000 Then
                                BusDeviceOnline = False
                            End If
                        Loop
                        If BusDeviceOnline = True Then
                            ' Either a zero value or a non-zero error code drops the second
                            ' device: the grid shows only the first address and MonitorGrpBX2 is
                            ' hidden.
                            If ComPort.get_Register(0, 0) = 0 Or ComPort.GetLastError() <> 0 Then
                                BusDeviceOnline = False
                                MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString
                                MonitorValues.MonitorGrpBX2.Visible = False
                                MsgBox("Second ADAM 4118 was not detected, check to make sure communication settings are correct")
                            End If
                        Else
                            MsgBox("Second ADAM 4118 was not detected, check to make sure communication settings are correct")
                        End If
                    Else
                        MsgBox("Second ADAM 4118 was not detected, check to make sure communication settings are correct")
                    End If
                End If
            End If

            '--------------------------------------'
            'Monitor Configuration Setup Files     '
            '--------------------------------------'
            If Not MainStartup.MonitorEdit Then ''Check if Edit mode is enabled
                ' F4Online is the first device's state; BusDeviceOnline starts True and changes
                ' only in the second-device check.
                If F4Online Then
                    ' Update DataGridView cells based on successful connection
                    If MenuMgrTemp.MonitorDevice <> 0 Then
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MenuMgrTemp.MonitorTabName
                    Else
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MenuMgrTemp.MonitorTabName
                    End If
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("AlarmState").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("ActiveProfile").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("ProfileStatus").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("CurrentStep").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("StepNumber").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("StepTime").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("TotalTime").Value = "NA"

                    ' Both addresses are shown when a second address is set and was not found
                    ' missing, which includes devices other than 1 where no second probe runs:
                    ' addresses 3 and 4 give "Slave: #3 & #4".
                    If MainStartup.Menus.MonitorNetworkAddr2 <> 0 And BusDeviceOnline Then
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString & " & #" & MainStartup.Menus.MonitorNetworkAddr2.ToString
                    Else
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString
                    End If
                Else
                    ' An offline device still gets the Slave text in NetworkAddress, replacing the
                    ' "Off Line" written above.
                    If MainStartup.Menus.MonitorNetworkAddr2 <> 0 And BusDeviceOnline Then
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString & " & #" & MainStartup.Menus.MonitorNetworkAddr2.ToString
                    Else
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString
                    End If
                End If
            End If

            '--------------------------------------'
            'Monitor Configuration Setup Graph     '
            '--------------------------------------'
            If F4Online Then
                ' MonitorDevice 1 defines no slots here; only MonitorDevice 2 does.
                If MenuMgrTemp.MonitorDevice = 1 Then

                ElseIf MenuMgrTemp.MonitorDevice = 2 Then
                    'ADAM 6066 Configuration
                    ComPort.ReadHoldingRegisters(168, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr1), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(169, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr2), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(170, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr3), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(171, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr4), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(172, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr5), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(173, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr6), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(174, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr7), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(175, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr8), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(176, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr9), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(177, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr10), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(178, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr11), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(179, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr12), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(180, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr13), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(181, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr14), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(182, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr15), 2, MainStartup.UpdateRate1)
                    ComPort.ReadHoldingRegisters(183, MenuMgrTemp.MonitorNetworkAddr, CInt(MenuMgrTemp.MonitorAddr16), 2, MainStartup.UpdateRate1)
                    ' The first four channels are always enabled; MonitorChan decides how many
                    ' more follow.
                    ComPort.UpdateEnable(168)
                    ComPort.UpdateEnable(169)
                    ComPort.UpdateEnable(170)
                    ComPort.UpdateEnable(171)

                    ' 8 enables slots 168 to 175, 12 up to 179 and 16 all sixteen; any other value
                    ' keeps only the first four, though all sixteen stay defined.
                    Select Case MenuMgrTemp.MonitorChan
                        Case 8
                            ComPort.UpdateEnable(172)
                            ComPort.UpdateEnable(173)
                            ComPort.UpdateEnable(174)
                            ComPort.UpdateEnable(175)
                        Case 12
                            ComPort.UpdateEnable(172)
                            ComPort.UpdateEnable(173)
                            ComPort.UpdateEnable(174)
                            ComPort.UpdateEnable(175)
                            ComPort.UpdateEnable(176)
                            ComPort.UpdateEnable(177)
                            ComPort.UpdateEnable(178)
                            ComPort.UpdateEnable(179)
                        Case 16
                            ComPort.UpdateEnable(172)
                            ComPort.UpdateEnable(173)
                            ComPort.UpdateEnable(174)
                            ComPort.UpdateEnable(175)
                            ComPort.UpdateEnable(176)
                            ComPort.UpdateEnable(177)
                            ComPort.UpdateEnable(178)
                            ComPort.UpdateEnable(179)
                            ComPort.UpdateEnable(180)
                            ComPort.UpdateEnable(181)
                            ComPort.UpdateEnable(182)
                            ComPort.UpdateEnable(183)
                    End Select

                End If
            End If

            ' The result reflects only the first device; the second device's state shows only in
            ' the grid and in MonitorGrpBX2.
            Return F4Online

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Monitor setup for a D4T station: opens the port if needed, reads register 1328 on
    ''' SetupInfo.NetworkAddr into D4TDisplayUnits, fills the station's grid row, and defines 24
    ''' three-register slots on slave 1 that the D4TEnable flags switch on. Returns False on a wait
    ''' timeout, a zero reading or any exception.
    ''' </summary>
    Public Shared Function D4TReadMonitor(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal MenuMgrTemp As MenuMgr, ControlMain As Main1, SetupInfoTemp As SetupInfo) As Boolean
        Try
            Dim dataRow() As String = {"", "", "", "", "", "", "", "", ""}
            Dim NumRows As Integer = MainStartup.DataGridView1.Rows.Count()
            ' In edit mode (MonitorEdit) no row is added: the station keeps its own row.
            Dim rowNumber As Short = SetupInfoTemp.F4TRowNumber
            Dim F4Online As Boolean = False
            Dim BusDeviceOnline As Boolean = True
            Dim GridValue As String = String.Empty

            'Check if ComPort is connected, if not, establish a connection
            If Not ComPort.IsConnected Then
                If Not MainStartup.LicenseFlag Then
                    ComPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
                    MainStartup.LicenseFlag = True
                End If
                ComPort.OpenConnection()
            End If

            Dim ErrorCode As Integer = ComPort.GetLastError()
            If ErrorCode <> 0 And ErrorCode <> 34 Then
                F4Online = False
                MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MainStartup.Menus.MonitorTabName
                MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Off Line"
                MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Style.ForeColor = Color.Red
                MainStartup.DataGridView1.Rows(rowNumber).Cells("Enabled").Value = False
            Else

                F4Online = True
                'Set Display Units 
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1328, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)

                ' A timeout returns False at once, with no message and no change to the row.
                If Not WaitForComPortReady(ComPort, ControlMain, 0) Then
                    Return False
                End If

                Dim UnitTest As Integer = ComPort.get_Register(0, 0)
                If F4Online = True Then
                    ' A zero reading marks the station offline without a message; a non-zero value
                    ' is kept as the display units code.
                    If UnitTest = 0 Then
                        F4Online = False
                    Else
                        MainStartup.D4TDisplayUnits = UnitTest
                    End If
                Else
                    MsgBox("Open Connection Error, Check Network Cable, F4T and PC addresses should be on the same Network. Stored F4T will not be activated.")
                    MainStartup.DataGridView1.Rows(0).Cells("F4tName").Value = MenuMgrTemp.MonitorTabName
                    MainStartup.DataGridView1.Rows(0).Cells("NetworkAddress").Value = "Off Line"
                    MainStartup.DataGridView1.Rows(0).Cells("NetworkAddress").Style.ForeColor = Color.Red
                    MainStartup.DataGridView1.Rows(0).Cells("Enabled").Value = False
                End If
            End If

            '--------------------------------------'
            'Monitor Configuration Setup Files     '
            '--------------------------------------'
            If Not MainStartup.MonitorEdit Then ''Check if Edit mode is enabled
                ' A row is always added first; the target is the new last row when row 0's first
                ' cell holds text, and row 0 otherwise.
                If F4Online Then
                    'Add new row to data grid with MonitorTabName
                    MainStartup.DataGridView1.Rows.Add(dataRow)
                    ' Determine the row we are putting information into

                    If MainStartup.DataGridView1.Rows(0).Cells(0).Value <> GridValue Then
                        ' Example: one filled row plus the added one gives Count 2 and rowNumber
                        ' 1.
                        rowNumber = CShort(MainStartup.DataGridView1.Rows.Count - 1)
                    Else
                        rowNumber = 0
                    End If

                    'Update DataGridView cells based on successful connection
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("F4tName").Value = MenuMgrTemp.MonitorTabName
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("AlarmState").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("ActiveProfile").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("ProfileStatus").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("CurrentStep").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("StepNumber").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("StepTime").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("TotalTime").Value = "NA"
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("Enabled").Value = True
                    ' NetworkAddress shows the IP address instead of the Slave text that
                    ' ReadMonitor writes.
                    MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = MenuMgrTemp.MonitorIPAddress.ToString
                    ' Remove the last row if it is empty
                    Try
                        ' When row 0 was the target, the row just added is still blank in F4tName
                        ' and is removed here unless it is the only row; a filled target row is
                        ' kept.
                        Dim lastRowIndex As Integer = MainStartup.DataGridView1.Rows.Count - 1
                        If Not lastRowIndex = 0 Then
                            If MainStartup.DataGridView1.Rows(lastRowIndex).Cells("F4tName").Value = "" Then
                                MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                            End If
                        End If
                    Catch ex As Exception

                    End Try

                Else
                    ' BusDeviceOnline is never cleared in this method, so only a non-zero
                    ' MonitorNetworkAddr2 decides between the two texts.
                    If MainStartup.Menus.MonitorNetworkAddr2 <> 0 And BusDeviceOnline Then
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString & " & #" & MainStartup.Menus.MonitorNetworkAddr2.ToString
                    Else
                        MainStartup.DataGridView1.Rows(rowNumber).Cells("NetworkAddress").Value = "Slave: #" & MainStartup.Menus.MonitorNetworkAddr.ToString
                    End If
                End If
            End If

            '--------------------------------------'
            'Monitor Configuration Setup Graph     '
            '--------------------------------------'
            If F4Online Then
                ' The six base addresses are 440 apart, four offsets each, so the 24 reads cover
                ' 27586 + 110 × k for k from 0 to 23; the sixth read starts at 28026 + 110 =
                ' 28136.
                Dim Offset As Integer = 110 'address block offset
                Dim D4TRow As Integer = CInt(rowNumber)
                ' The one-based number of the station's row: the station number SelectForm.Used takes.
                MainStartup.D4TRowNumber = D4TRow + 1
                ' These reads go to slave 1 rather than SetupInfoTemp.NetworkAddr, each for three
                ' registers at UpdateRate1.
                ComPort.ReadHoldingRegisters(224, 1, 27586, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(225, 1, 27586 + Offset, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(226, 1, 27586 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(227, 1, 27586 + Offset * 3, 3, MainStartup.UpdateRate1)

                ComPort.ReadHoldingRegisters(228, 1, 28026, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(229, 1, 28026 + Offset * 1, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(230, 1, 28026 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(231, 1, 28026 + Offset * 3, 3, MainStartup.UpdateRate1)

                ComPort.ReadHoldingRegisters(164, 1, 28466, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(181, 1, 28466 + Offset * 1, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(182, 1, 28466 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(183, 1, 28466 + Offset * 3, 3, MainStartup.UpdateRate1)

                ComPort.ReadHoldingRegisters(196, 1, 28906, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(169, 1, 28906 + Offset * 1, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(170, 1, 28906 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(171, 1, 28906 + Offset * 3, 3, MainStartup.UpdateRate1)

                ComPort.ReadHoldingRegisters(172, 1, 29346, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(173, 1, 29346 + Offset * 1, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(174, 1, 29346 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(175, 1, 29346 + Offset * 3, 3, MainStartup.UpdateRate1)

                ComPort.ReadHoldingRegisters(176, 1, 29786, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(177, 1, 29786 + Offset * 1, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(178, 1, 29786 + Offset * 2, 3, MainStartup.UpdateRate1)
                ComPort.ReadHoldingRegisters(179, 1, 29786 + Offset * 3, 3, MainStartup.UpdateRate1)

                ' D4TEnable1 to D4TEnable24 follow the order in which the reads were defined, so
                ' flag n switches on the block at k = n - 1; a slot whose flag is False stays
                ' defined but is not enabled here.
                If MenuMgrTemp.D4TEnable1 = True Then ComPort.UpdateEnable(224)
                If MenuMgrTemp.D4TEnable2 = True Then ComPort.UpdateEnable(225)
                If MenuMgrTemp.D4TEnable3 = True Then ComPort.UpdateEnable(226)
                If MenuMgrTemp.D4TEnable4 = True Then ComPort.UpdateEnable(227)

                If MenuMgrTemp.D4TEnable5 = True Then ComPort.UpdateEnable(228)
                If MenuMgrTemp.D4TEnable6 = True Then ComPort.UpdateEnable(229)
                If MenuMgrTemp.D4TEnable7 = True Then ComPort.UpdateEnable(230)
                If MenuMgrTemp.D4TEnable8 = True Then ComPort.UpdateEnable(231)

                If MenuMgrTemp.D4TEnable9 = True Then ComPort.UpdateEnable(164)
                If MenuMgrTemp.D4TEnable10 = True Then ComPort.UpdateEnable(181)
                If MenuMgrTemp.D4TEnable11 = True Then ComPort.UpdateEnable(182)
                If MenuMgrTemp.D4TEnable12 = True Then ComPort.UpdateEnable(183)

                If MenuMgrTemp.D4TEnable13 = True Then ComPort.UpdateEnable(196)
                If MenuMgrTemp.D4TEnable14 = True Then ComPort.UpdateEnable(169)
                If MenuMgrTemp.D4TEnable15 = True Then ComPort.UpdateEnable(170)
                If MenuMgrTemp.D4TEnable16 = True Then ComPort.UpdateEnable(171)

                If MenuMgrTemp.D4TEnable17 = True Then ComPort.UpdateEnable(172)
                If MenuMgrTemp.D4TEnable18 = True Then ComPort.UpdateEnable(173)
                If MenuMgrTemp.D4TEnable19 = True Then ComPort.UpdateEnable(174)
                If MenuMgrTemp.D4TEnable20 = True Then ComPort.UpdateEnable(175)

                If MenuMgrTemp.D4TEnable21 = True Then ComPort.UpdateEnable(176)
                If MenuMgrTemp.D4TEnable22 = True Then ComPort.UpdateEnable(177)
                If MenuMgrTemp.D4TEnable23 = True Then ComPort.UpdateEnable(178)
                If MenuMgrTemp.D4TEnable24 = True Then ComPort.UpdateEnable(179)
            End If

            ' False when the link check or the units reading failed; the Catch also ends in False.
            Return F4Online

        Catch ex As Exception

        End Try
    End Function

#End Region

End Class
