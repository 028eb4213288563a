Public Class MCT4InitConfig
    ' Structure to hold all F4T configuration data
    Private Structure F4TConfigurationData
        ''' <summary>
        ''' A Structure is a value type, so the setup methods take it ByRef. With ByVal, a copy
        ''' would take the change and NumberOfLoops would be lost. New leaves the arrays and
        ''' dictionaries as Nothing until they are assigned.
        ''' </summary>
        Public F4TPartNumber() As String
        Public F4TConfig As String
        Public NumberOfLoops As Integer
        Public SlotID() As Integer
        Public PVInput() As Integer
        Public ProfileUnits() As Integer
        Public ProfileSPNumbers As Dictionary(Of Integer, Integer)
        Public CascadeConnections As Dictionary(Of String, Boolean)
    End Structure

    Private Structure SlotConfiguration
        Public SlotIndex As Integer
        Public ModuleType As String
        Public HasAnalogInputs As Boolean
        Public HasLimits As Boolean
        Public InputCount As Integer
    End Structure

#Region "MCT4 Initial Configuration"
    ''' <summary>
    ''' Handles the initial configuration for the MCT4 controller.
    ''' </summary>
    ''' <param name="ControlMain">Main control form</param>
    ''' <param name="MCT4Setup">Setup edit form</param>
    ''' <param name="SetupInfoTemp">Setup information structure</param>
    Public Shared Sub TabPage(ByRef ControlMain As Main1,
                              ByRef MCT4Setup As MCT4Setup,
                              ByRef SetupInfoTemp As SetupInfo)
        Try
            ' Configuration parameters based on F4T settings
            Dim configData As New F4TConfigurationData
            ' This stays Nothing until InitializeComponents creates it through ByRef. That call
            ' must come before EstablishCommunication, which uses the port at once.
            Dim comPort As AxMBAXPLib.AxMbaxp = Nothing
            ' F4tNumber of zero or less falls back to row 1, so the row passed on is never below
            ' 1.
            Dim rowNumber As Integer = If(SetupInfoTemp.F4tNumber > 0, SetupInfoTemp.F4tNumber, 1)

            ' Initialize communication and form components
            InitializeComponents(configData, comPort, ControlMain, MCT4Setup, SetupInfoTemp, rowNumber)

            ' Establish communication
            If Not EstablishCommunication(comPort, SetupInfoTemp) Then
                MessageBox.Show("Communications Error, check IP subnet address, ethernet cable or re-power up MCT4")
                Return
            End If

            ' Setup control loop connections
            SetupControlLoopConnections(comPort, SetupInfoTemp, MCT4Setup, ControlMain)

        Catch ex As Exception
            ' Exceptions from InitializeComponents reach this point. SetupControlLoopConnections
            ' and the read methods catch their own exceptions, so their failures never show this
            ' message.
            MessageBox.Show($"Configuration error: {ex.Message}")
        End Try
    End Sub

#Region "Initialization Methods"

    ''' <summary>
    ''' Initializes form components
    ''' </summary>
    Private Shared Sub InitializeComponents(ByRef configData As F4TConfigurationData,
                                          ByRef comPort As AxMBAXPLib.AxMbaxp,
                                          ControlMain As Main1,
                                          MCT4Setup As MCT4Setup,
                                          SetupInfoTemp As SetupInfo,
                                          rowNumber As Integer)

        ' Create communication port instance
        comPort = New AxMBAXPLib.AxMbaxp()

        'Copied from F4TSelectModule
        Dim Control1 As Control1 = IControl1
        Dim Alarm1 As Alarm1 = IAlarm1_1
        Dim Alarm2 As Alarm2 = IAlarm2_1
        Dim Limit As Limit = ILimit1
        Dim Graph As SetupGraph = ISetupGraph1
        Dim Tune As Tune = Itune1
        Dim SoftAlarms As SoftAlarms = ISoftAlarms1
        Dim ProfileEditor As ProfileEditor = IProfileEditor1
        Dim ViewData As ViewData = IViewData1
        Dim Profile1 As Profile1 = IProfile1_1
        Dim SetupF4t As F4SetupEdit = IF4SetupEdit1
        Dim SetupPm As PMSetupEdit = IPMSetupEdit1
        Dim Datasettings As DataLogSettings = MainStartup.DataLogSettings1
        Dim Variables As Variables = IVariables1
        Dim Reportsettings As ReportMgr = MainStartup.ReportSettings1
        Dim SetupEdit_Renamed As SetupEdit = ISetupEdit1
        Dim DataLogSetup As DataLogSetup = IDataLogSetup1
        Dim RowNumS As String = rowNumber.ToString()
        Dim AnalogInput As Analog = Nothing
        Dim Database As Database = Nothing
        Dim ToleranceLimit As Tolerance = Nothing
        Dim Pidsets As PidSets = Nothing

        SelectForm.Used(RowNumS, ControlMain, comPort,
                        SetupInfoTemp, Control1, Alarm1, Alarm2, "", Tune,
                        DataLogSetup, Limit, ViewData, Profile1, SetupEdit_Renamed,
                        SetupF4t, SoftAlarms, ProfileEditor, Graph, SetupPm, Datasettings,
                        Variables, AnalogInput, Database, Reportsettings, ToleranceLimit, Pidsets)

    End Sub

    ''' <summary>
    ''' Establishes communication with MCT4 controller
    ''' </summary>
    Private Shared Function EstablishCommunication(ByVal comPort As AxMBAXPLib.AxMbaxp,
                                                 SetupInfoTemp As SetupInfo) As Boolean
        ' ByVal is enough here because AxMbaxp is a class. The IP and connection changes land on
        ' the caller's instance.
        Try
            ' Set license key if not done yet
            If Not MainStartup.LicenseFlag Then
                comPort.LicenseKey("YOUR-MBAXP-LICENSE-KEY")
                ' The flag lives on MainStartup, so the key is set only on the first call in a
                ' run. Later calls skip it.
                MainStartup.LicenseFlag = True
            End If

            ' Configure IP addressing
            Dim ipParts As String() = MainStartup.TempIPAddress.Split("."c)
            ' An address with fewer than four dotted parts, or a part that is not a number, throws
            ' here. The catch turns that into False, and TabPage then shows the communications
            ' error.
            Dim part1 As String = ipParts(0)
            Dim part2 As String = ipParts(1)
            Dim part3 As String = ipParts(2)
            Dim part4 As String = ipParts(3)
            comPort.IPAddr1 = System.Convert.ToInt32(part1)
            comPort.IPAddr2 = System.Convert.ToInt32(part2)
            comPort.IPAddr3 = System.Convert.ToInt32(part3)
            comPort.IPAddr4 = System.Convert.ToInt32(part4)

            ' Establish connection if not already connected
            If Not comPort.IsConnected Then
                comPort.OpenConnection()
            End If

            ' Verify connection status
            If comPort.IsConnected Then
            End If

            ' Only an exception gives False. A port that stays closed without throwing still
            ' returns True, so the caller goes on to the loop reads.
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "Setup Control Loops Methods"
    ''' <summary>
    ''' Sets up the configuration for a single control loop.
    ''' </summary>
    ''' <param name="MCT4Setup"> Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupSingleLoopConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                  ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1"
        ' CntrlTxBx2, CntrlTxBx3, CntrlTxBx4 already set to "" in form load
        configData.NumberOfLoops = 1

        ' The labels set here drive IsControlLoop and GetControlLoopAddress later. The word
        ' "Control" and the loop digit in each label decide which register gets read.
        SetLoopLabels(MCT4Setup, "Control Loop 1", "", "", "")
        SetCascadeFlags(MCT4Setup, False, False)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for dual control loops.
    ''' </summary>
    ''' <param name="MCT4Setup"> Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupDualLoopConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1"
        MCT4Setup.CntrlTxBx2.Text = "PV 2"
        ' CntrlTxBx3, CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 2

        SetLoopLabels(MCT4Setup, "Control Loop 1", "Control Loop 2", "", "")
        SetCascadeFlags(MCT4Setup, False, False)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for triple control loops.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupTripleLoopConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                    ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1"
        MCT4Setup.CntrlTxBx2.Text = "PV 2"
        MCT4Setup.CntrlTxBx3.Text = "PV 3"

        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 3

        SetLoopLabels(MCT4Setup, "Control Loop 1", "Control Loop 2", "Control Loop 3", "")
        SetCascadeFlags(MCT4Setup, False, False)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for quad control loops.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    Private Shared Sub SetupQuadLoopConfiguration(ByVal MCT4Setup As MCT4Setup,
                                               ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1"
        MCT4Setup.CntrlTxBx2.Text = "PV 2"
        MCT4Setup.CntrlTxBx3.Text = "PV 3"
        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 4

        SetLoopLabels(MCT4Setup, "Control Loop 1", "Control Loop 2", "Control Loop 3", "Control Loop 4")
        SetCascadeFlags(MCT4Setup, False, False)
    End Sub

    ''' <summary>
    ''' Sets up a configuration with no control loops.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupNoLoopConfiguration(ByVal MCT4Setup As MCT4Setup,
                                             ByRef configData As F4TConfigurationData)
        ' Cascade flags and text boxes are left as they are here. Only the labels are cleared.
        configData.NumberOfLoops = 0
        SetLoopLabels(MCT4Setup, "", "", "", "")
    End Sub
#End Region
#Region "SetupCascadeModule Methods"
    ''' <summary>
    ''' Sets up the configuration for a single cascade loop.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupSingleCascadeConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                         ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        ' CntrlTxBx2, CntrlTxBx3, CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 0

        ' "Cascade Loop 1" has no "Control" in it, so loop 1 is skipped by IsControlLoop and its
        ' unit label becomes "None".
        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "", "", "")
        SetCascadeFlags(MCT4Setup, True, False)

        ' Show cascade loop 1 message
        SetCascadeMessage(MCT4Setup, 1)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for cascade loop 1 and one control loop.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupCascadePlusOneConfiguration(ByVal MCT4Setup As MCT4Setup,
                                              ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        ' The first control loop moves to the second text box, because the cascade loop takes box
        ' 1.
        MCT4Setup.CntrlTxBx2.Text = "PV 1"
        ' CntrlTxBx3, CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 1

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Control Loop 1", "", "")
        SetCascadeFlags(MCT4Setup, True, False)

        ' Show cascade loop 1 message
        SetCascadeMessage(MCT4Setup, 1)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for cascade loop 1 and two control loops.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupCascadePlusTwoConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                           ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        MCT4Setup.CntrlTxBx2.Text = "PV 1"
        MCT4Setup.CntrlTxBx3.Text = "PV 2"
        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 2

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Control Loop 1", "Control Loop 2", "")
        SetCascadeFlags(MCT4Setup, True, False)

        ' Show cascade loop 1 message
        SetCascadeMessage(MCT4Setup, 1)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for cascade loop 1 and three control loops.
    ''' </summary>
    ''' <param name="MCT4Setup"> Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupCascadePlusThreeConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                             ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        MCT4Setup.CntrlTxBx2.Text = "PV 1"
        MCT4Setup.CntrlTxBx3.Text = "PV 2"
        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 3

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Control Loop 1", "Control Loop 2", "Control Loop 3")
        SetCascadeFlags(MCT4Setup, True, False)

        ' Show cascade loop 1 message
        SetCascadeMessage(MCT4Setup, 1)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for two cascade loops.
    ''' </summary>
    ''' <param name="MCT4Setup"> Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupDualCascadeConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                         ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        MCT4Setup.CntrlTxBx2.Text = "PV 2 Outer"
        ' CntrlTxBx3, CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 2

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Cascade Loop 2", "", "")
        ' Both flags are set only in the dual-cascade layouts. The single-cascade layouts set only
        ' Cascade1.
        SetCascadeFlags(MCT4Setup, True, True)

        ' Show messages for both cascade loops
        SetCascadeMessage(MCT4Setup, 1)
        SetCascadeMessage(MCT4Setup, 2)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for two cascade loops and one control loop.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupDualCascadePlusOneConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                           ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer"
        MCT4Setup.CntrlTxBx2.Text = "PV 2 Outer"
        ' With two cascade loops in boxes 1 and 2, control loop 1 moves to box 3.
        MCT4Setup.CntrlTxBx3.Text = "PV 1"
        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 1

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Cascade Loop 2", "Control Loop 1", "")
        SetCascadeFlags(MCT4Setup, True, True)

        ' Show messages for both cascade loops
        SetCascadeMessage(MCT4Setup, 1)
        SetCascadeMessage(MCT4Setup, 2)
    End Sub

    ''' <summary>
    ''' Sets up the configuration for two cascade loops and two control loops.
    ''' </summary>
    ''' <param name="MCT4Setup">Instance of the setup editor form.</param>
    ''' <param name="configData"> Reference to the configuration data object.</param>
    Private Shared Sub SetupDualCascadePlusTwoConfiguration(ByVal MCT4Setup As MCT4Setup,
                                                      ByRef configData As F4TConfigurationData)
        MCT4Setup.CntrlTxBx1.Text = "PV 1 Outer LP"
        MCT4Setup.CntrlTxBx2.Text = "PV 2 Outer LP"
        MCT4Setup.CntrlTxBx3.Text = "PV 1"
        ' CntrlTxBx4 already set to ""
        configData.NumberOfLoops = 2

        SetLoopLabels(MCT4Setup, "Cascade Loop 1", "Cascade Loop 2", "Control Loop 1", "Control Loop 2")
        SetCascadeFlags(MCT4Setup, True, True)

        ' Show messages for both cascade loops
        SetCascadeMessage(MCT4Setup, 1)
        SetCascadeMessage(MCT4Setup, 2)
    End Sub
#End Region
#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Sets labels for loop 1, 2, 3 on the setup form.
    ''' </summary>
    Private Shared Sub SetLoopLabels(ByVal MCT4Setup As MCT4Setup,
                                  ByVal label1 As String,
                                  ByVal label2 As String,
                                  ByVal label3 As String,
                                  ByVal label4 As String)
        MCT4Setup.LoopLbl1.Text = label1
        MCT4Setup.LoopLbl2.Text = label2
        MCT4Setup.LoopLbl3.Text = label3
    End Sub

    ''' <summary>
    ''' Sets cascade flags for the setup form.
    ''' </summary>
    Private Shared Sub SetCascadeFlags(ByVal MCT4Setup As MCT4Setup,
                                     ByVal cascade1 As Boolean,
                                     ByVal cascade2 As Boolean)
        ' These flags are written on the form. IsControlLoop does not look at them; it goes only
        ' by the label text.
        MCT4Setup.Cascade1 = cascade1
        MCT4Setup.Cascade2 = cascade2
    End Sub

    ''' <summary>
    ''' Shows the cascade loop message for a specific loop.
    ''' </summary>
    Private Shared Sub SetCascadeMessage(MCT4Setup As MCT4Setup, loopNumber As Integer)
    End Sub
#End Region
#Region "ReadProcessValueConfiguration"


    ''' <summary>
    ''' Reads PV configuration from MCT4
    ''' </summary>
    Private Shared Sub ReadControllerUnits(comPort As AxMBAXPLib.AxMbaxp,
                                          SetupInfoTemp As SetupInfo,
                                          ControlMain As Main1)
        Try

            ' With UnitsReg fixed at 30, the Select always picks degrees F. A value of 15 would
            ' give C, and any other value falls back to C.
            Dim UnitsReg = 30

            ' Current scale F4 units
            Select Case UnitsReg
                Case 15
                    ' deg C
                    ControlMain.Units = Chr(176) & "C"
                Case 30
                    ' deg F
                    ControlMain.Units = Chr(176) & "F"
                Case Else
                    ' default to deg C
                    ControlMain.Units = Chr(176) & "C"
            End Select

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads PV input configuration and units from MCT4
    ''' </summary>
    Private Shared Sub ReadProcessValueConfiguration(comPort As AxMBAXPLib.AxMbaxp,
                                                   SetupInfoTemp As SetupInfo,
                                                   MCT4Setup As MCT4Setup,
                                                   ControlMain As Main1)
        ' Any exception is swallowed, so a failed read leaves ControlMain as it was.
        Try
            ' Read PV inputs (8 registers starting at 16640)
            Dim PVInputRegs As Integer() = New Integer(7) {} ' Holds inputs for PV1 - PV8
            ' The count is 16 because each of the eight PV inputs spans two registers.
            comPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16640, 16, MainStartup.UpdateRate0)
            ' Every read in this class uses index 0 for the request and for Register(0, ...). Each
            ' read replaces the values of the one before, so take the registers out before issuing
            ' the next read.
            comPort.UpdateOnce(0)

            If WaitFor.F4CommOK(comPort) Then
                For i As Integer = 0 To 7
                    ' Only the first register of each pair is kept, so PV 3 comes from offset 4
                    ' and PV 8 from offset 14. If the comm check fails, the array stays all zeros.
                    PVInputRegs(i) = comPort.Register(0, i * 2)
                Next
            End If

            ' This sits inside the same Try as the input read. The units read runs when the comm
            ' check fails, but is skipped if the input read throws.
            ReadProcessValueUnits(comPort, SetupInfoTemp, MCT4Setup, ControlMain)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Gets the description for a specific PV input type.
    ''' </summary>
    Private Shared Function GetPVInputTypeDescription(inputCode As Integer) As String
        ' Codes 22 and 73 also appear in GetPVUnitsDescription, where they map to "mA" and "%".
        ' Any code not listed gives "Unknown".
        Select Case inputCode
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

    ''' <summary>
    ''' Gets description for a slot input based on instance code.
    ''' </summary>
    Private Shared Function GetSlotInputDescription(instanceCode As Integer) As String
        ' The codes follow (slot - 1) * 10 + input. For example, 23 gives Slot 3 Input 3 and 54
        ' gives Slot 6 Input 4. Slots run 1 to 6 and inputs 1 to 4. Any other value, such as 0, 5
        ' or 15, gives "Internal".
        Select Case instanceCode
            Case 1 : Return "Slot 1 Input 1"
            Case 2 : Return "Slot 1 Input 2"
            Case 3 : Return "Slot 1 Input 3"
            Case 4 : Return "Slot 1 Input 4"
            Case 11 : Return "Slot 2 Input 1"
            Case 12 : Return "Slot 2 Input 2"
            Case 13 : Return "Slot 2 Input 3"
            Case 14 : Return "Slot 2 Input 4"
            Case 21 : Return "Slot 3 Input 1"
            Case 22 : Return "Slot 3 Input 2"
            Case 23 : Return "Slot 3 Input 3"
            Case 24 : Return "Slot 3 Input 4"
            Case 31 : Return "Slot 4 Input 1"
            Case 32 : Return "Slot 4 Input 2"
            Case 33 : Return "Slot 4 Input 3"
            Case 34 : Return "Slot 4 Input 4"
            Case 41 : Return "Slot 5 Input 1"
            Case 42 : Return "Slot 5 Input 2"
            Case 43 : Return "Slot 5 Input 3"
            Case 44 : Return "Slot 5 Input 4"
            Case 51 : Return "Slot 6 Input 1"
            Case 52 : Return "Slot 6 Input 2"
            Case 53 : Return "Slot 6 Input 3"
            Case 54 : Return "Slot 6 Input 4"
            Case Else : Return "Internal"
        End Select
    End Function

    ''' <summary>
    ''' Reads PV units from MCT4
    ''' </summary>
    Private Shared Sub ReadProcessValueUnits(comPort As AxMBAXPLib.AxMbaxp,
                                           SetupInfoTemp As SetupInfo,
                                           MCT4Setup As MCT4Setup,
                                           ControlMain As Main1)
        ' A throw here is swallowed too, and the caller carries on as if the read had finished.
        Try
            ' Read PV units (4 registers starting at 16536)
            comPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 16536, 8, MainStartup.UpdateRate0)
            comPort.UpdateOnce(0)

            If WaitFor.F4CommOK(comPort) Then
                ' Four values are read over 8 registers, two per value, so PV 4 comes from offset
                ' 6.
                Dim PVUnitsRegisters As Integer() = New Integer(3) {}
                For i As Integer = 0 To 3
                    PVUnitsRegisters(i) = comPort.Register(0, i * 2)
                Next
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gets the description for PV units
    ''' </summary>
    Private Shared Function GetPVUnitsDescription(unitsCode As Integer, temperatureUnits As String) As String
        ' Codes 61 and 246 both mean no units.
        Select Case unitsCode
            Case 61, 246 : Return "None"
            ' Both codes return the caller's temperatureUnits string, so degrees C or F is decided
            ' by that argument, not by the code.
            Case 1540, 1541 : Return temperatureUnits
            Case 73 : Return "%"
            Case 1538 : Return "%RH"
            Case 75 : Return "PRC"
            Case 22 : Return "mA"
            Case Else : Return "Unknown"
        End Select
    End Function
#End Region
#Region "SetupControlLoopConnections"
    ''' <summary>
    ''' Sets up control loop connections
    ''' </summary>
    Private Shared Sub SetupControlLoopConnections(comPort As AxMBAXPLib.AxMbaxp,
                                                 SetupInfoTemp As SetupInfo,
                                                 MCT4Setup As MCT4Setup,
                                                 ControlMain As Main1)
        Try
            ' Check which loops are configured as control loops
            For loopNum As Integer = 1 To 4
                ' Command Reference list:
                ' Read AI Input Cmd ASCII:50 01 C9 AE(Dev:205) B716 AI(each)BK
                ' Read PV Inputs:  50 01 EC 08 00 68 0A 40 FE 40 FE 38 FE
                ' Read PV Unit:  50 01 EC 08 00 68 08 10 FE 08 FE (Temperature Units)
                ' Read Shared Loop Comms Cmd ASCII:50 01 C9 AE F5 76
                ' Read Shared Loop Unit Cmd ASCII:50 01 C9 AE F4 E7
                If IsControlLoop(MCT4Setup, loopNum) Then
                    ' Only loops whose label holds "Control" get a register read. Every other loop
                    ' gets its unit label set to "None".
                    CheckControlLoopConnection(comPort, SetupInfoTemp, MCT4Setup, ControlMain, loopNum)
                Else
                    ' If the loop is not configured as a control loop, then show the cascade loop message
                    SetCascadeLoopMessage(MCT4Setup, loopNum)
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks if a loop is configured as a control loop.
    ''' </summary>
    Private Shared Function IsControlLoop(ByVal MCT4Setup As MCT4Setup,
                                        loopNumber As Integer) As Boolean
        ' The match is case-sensitive. Empty labels and "Cascade Loop" labels give False.
        ' GetLoopLabel returns "" for loop 4, so loop 4 always takes the else branch in
        ' SetupControlLoopConnections.
        Return GetLoopLabel(MCT4Setup, loopNumber).Contains("Control")
    End Function

    '<summary>
    'Gets the loop label text.
    '</summary>
    Private Shared Function GetLoopLabel(ByVal MCT4Setup As MCT4Setup,
                                      loopNumber As Integer) As String
        ' Only loops 1 to 3 have labels. Any other number gives "", which IsControlLoop treats as
        ' not a control loop.
        Select Case loopNumber
            Case 1 : Return MCT4Setup.LoopLbl1.Text
            Case 2 : Return MCT4Setup.LoopLbl2.Text
            Case 3 : Return MCT4Setup.LoopLbl3.Text
            Case Else : Return ""
        End Select
    End Function

    ''' <summary>
    ''' Checks control loop connection and configuration.
    ''' </summary>
    Private Shared Sub CheckControlLoopConnection(comPort As AxMBAXPLib.AxMbaxp,
                                                 SetupInfoTemp As SetupInfo,
                                                 MCT4Setup As MCT4Setup,
                                                 ControlMain As Main1,
                                                 loopNumber As Integer)
        Try
            ' Determine control loop address
            Dim controlLoopAddress As Integer = GetControlLoopAddress(MCT4Setup, loopNumber)
            ' Read the control loop address register
            comPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, controlLoopAddress, 1, MainStartup.UpdateRate0)
            ' The single register at the chosen address is read back as Register(0, 0).
            comPort.UpdateOnce(0)

            If WaitFor.F4CommOK(comPort) Then
                Dim registerValue As Integer = comPort.Register(0, 0)  ' Assuming register 0 holds the value

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Gets the register address for a control loop.
    ''' </summary>
    Private Shared Function GetControlLoopAddress(ByVal MCT4Setup As MCT4Setup, loopNumber As Integer) As Integer
        ' An empty label matches no digit and falls through to the loop 1 address.
        Dim loopLabel As String = GetLoopLabel(MCT4Setup, loopNumber)

        ' The address comes from the digit in the label text, not from loopNumber. For example,
        ' with labels "Cascade Loop 1" and "Control Loop 1", loop 2 reads 2822 because its label
        ' holds "1". The digits are tested in order 1 to 4, so the first match wins. Addresses
        ' step by 160: 2822, 2982, 3142, 3302.
        If loopLabel.Contains("1") Then Return 2822
        If loopLabel.Contains("2") Then Return 2982
        If loopLabel.Contains("3") Then Return 3142
        If loopLabel.Contains("4") Then Return 3302

        ' A label with no digit 1 to 4, including "", reads from the loop 1 address.
        Return 2822 ' Default to control loop 1 address if no number found
    End Function

    ''' <summary>
    ''' Sets the PV number for a control loop.
    ''' </summary>
    Private Shared Sub SetPVNumber(ControlMain As Main1, loopNumber As Integer, pvNumber As Integer)
        ' Loop numbers outside 1 to 4 leave every PV number unchanged.
        Select Case loopNumber
            Case 1 : ControlMain.PV1Number = pvNumber
            Case 2 : ControlMain.PV2Number = pvNumber
            Case 3 : ControlMain.PV3Number = pvNumber
            Case 4 : ControlMain.PV4Number = pvNumber
        End Select
    End Sub

    ''' <summary>
    ''' Sets the cascade loop message for a specific loop.
    ''' </summary>
    Private Shared Sub SetCascadeLoopMessage(ByVal MCT4Setup As MCT4Setup, loopNumber As Integer)
        ' Loop 4 has no unit label in SetControlUnitLabel, so nothing changes for it.
        SetControlUnitLabel(MCT4Setup, loopNumber, "None")
    End Sub

    ''' <summary>
    ''' Gets the control text for a specific loop.
    ''' </summary>
    Private Shared Function GetControlText(ByVal MCT4Setup As MCT4Setup, loopNumber As Integer) As String
        ' Loop 4 and any number outside 1 to 3 return "".
        Select Case loopNumber
            Case 1 : Return MCT4Setup.CntrlTxBx1.Text
            Case 2 : Return MCT4Setup.CntrlTxBx2.Text
            Case 3 : Return MCT4Setup.CntrlTxBx3.Text
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Sets the control unit label for a specific loop.
    ''' </summary>
    Private Shared Sub SetControlUnitLabel(ByVal MCT4Setup As MCT4Setup, loopNumber As Integer, text As String)
        ' Loop numbers outside 1 to 3 leave every label unchanged.
        Select Case loopNumber
            Case 1 : MCT4Setup.CntrlUnitLbl1.Text = text
            Case 2 : MCT4Setup.CntrlUnitLbl2.Text = text
            Case 3 : MCT4Setup.CntrlUnitLbl3.Text = text
        End Select
    End Sub

    ''' <summary>
    ''' Connects a cascade loop to a PV.
    ''' </summary>
    Private Shared Sub ConnectCascadeToPV(ByVal MCT4Setup As MCT4Setup, ControlMain As Main1, cascadeLoopNumber As Integer, pvNumber As Integer)
        ' Get the text from the control loop (e.g., "PV 1")
        Dim controlText As String = GetControlText(MCT4Setup, cascadeLoopNumber)
    End Sub

    ''' <summary>
    ''' Gets the title for the specified PV
    ''' </summary>
    Private Shared Function GetPVTitle(ControlMain As Main1, pvNumber As Integer) As String
        ' PV numbers outside 1 to 4 give "".
        Select Case pvNumber
            Case 1 : Return ControlMain.PV1Title
            Case 2 : Return ControlMain.PV2Title
            Case 3 : Return ControlMain.PV3Title
            Case 4 : Return ControlMain.PV4Title
            Case Else
                Return ""
        End Select
    End Function
#End Region

#End Region '#Region "MCT4 Initial Configuration"
End Class
