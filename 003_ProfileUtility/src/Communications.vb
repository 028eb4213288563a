''' <summary>
''' Adds one controller entry to the application's shared startup grid and settings. Init takes a
''' slot number from the grid's row count and passes it, with the application's form instances, to
''' SelectForm.Used. It then copies the entered values into the entry through AddComm, makes the
''' entered name unique, and configures a new Mbax link: over TCP/IP from the IP label, or over
''' Modbus RTU from the port, address and baud controls. The caller must supply Setup when MCTFlag
''' is False and MCT4Setup when it is True, since each branch reads that form's controls directly.
''' The entry's slot and row numbers are set last, just before the settings are saved and the menu
''' is refreshed.
''' </summary>
Public Class Communications
    ''' <summary>
    ''' Registers a newly added controller: picks its slot number, makes its name unique, configures
    ''' the Modbus link and saves. Setup is read when MCTFlag is False and MCT4Setup when it is True.
    ''' </summary>
    Public Shared Sub Init(ByRef FileName As String, ByRef SetupInfoTemp As SetupInfo, ByVal MCTFlag As Boolean, Optional Setup As Setup = Nothing, Optional MCT4Setup As MCT4Setup = Nothing)
        Dim DataLogSetupConfig As DataLogSetup = My.Forms.IDataLogSetup1
        Dim Cnt As Short = 0
        Dim NewTab As TabPage 'dynamically create new tab
        NewTab = New TabPage
        Dim M As New MenuMgr
        Dim Mbax As New AxMBAXPLib.AxMbaxp
        Dim ControlMain = MainStartup.ControlMain1
        Dim Control As Control1 = My.Forms.IControl1
        Dim Alarm As Alarm1 = My.Forms.IAlarm1_1
        Dim Alarm2 As Alarm2 = My.Forms.IAlarm2_1
        Dim LimitAlarms As Limit = My.Forms.ILimit1
        Dim GraphSetup As SetupGraph = My.Forms.ISetupGraph1
        Dim Tuning As Tune = My.Forms.Itune1
        Dim SoftAlarms As SoftAlarms = My.Forms.ISoftAlarms1
        Dim ProfileEditorConfig As ProfileEditor = My.Forms.IProfileEditor1
        Dim ViewDataConfig As ViewData = My.Forms.IViewData1
        Dim ProfileConfig As Profile1 = My.Forms.IProfile1_1
        Dim F4SetupEditSettings As F4SetupEdit = My.Forms.IF4SetupEdit1
        Dim PMSetupEditSettings As PMSetupEdit = My.Forms.IPMSetupEdit1
        Dim DataLogSettings = MainStartup.DataLogSettings1
        Dim VariablesConfig As Variables = My.Forms.IVariables1
        Dim TouchAnalogs As Analog
        Dim TouchDatabase As Database
        Dim ReportConfig = MainStartup.ReportSettings1
        Dim TouchTolerance As Tolerance
        Dim TouchPidSets As PidSets
        Dim SetupEditSettings As SetupEdit = My.Forms.ISetupEdit1


        ' A blank name in the first row means that row is still an empty placeholder, so the slot
        ' equals the row count; otherwise the slot is one past it. Examples: one blank row gives
        ' Cnt 1, and two rows with a named first row give Cnt 3.
        If MainStartup.DataGridView1.Rows(0).Cells("F4tName").Value = "" Then
            Cnt = MainStartup.DataGridView1.RowCount
        Else
            Cnt = MainStartup.DataGridView1.RowCount + 1
        End If
        ' Receives the slot number and every form and settings object gathered above, and runs
        ' before the entry is filled and the name is checked.
        SelectForm.Used(Cnt, ControlMain, Mbax, SetupInfoTemp, Control, Alarm, Alarm2, FileName, Tuning, DataLogSetupConfig, LimitAlarms, ViewDataConfig, ProfileConfig, SetupEditSettings, F4SetupEditSettings, SoftAlarms, ProfileEditorConfig, GraphSetup, PMSetupEditSettings, DataLogSettings, VariablesConfig, TouchAnalogs, TouchDatabase, ReportConfig, TouchTolerance, TouchPidSets)

        ' The source form is chosen by MCTFlag, and the entry is stored under slot Cnt.
        If MCTFlag = False Then
            AddComm.ToArray(SetupInfoTemp, Cnt, Setup) 'adds new data to array
        Else
            AddComm.ToMCT4Array(SetupInfoTemp, Cnt, MCT4Setup)
        End If

        ' Only the Setup path copies the cascade choices; on the MCT4Setup path the ControlMain
        ' flags keep their previous values.
        If MCTFlag = False Then
            ControlMain.Cascade1Used = Setup.Cascade1
            ControlMain.Cascade2Used = Setup.Cascade2
        End If


        ' Each grid row is compared with the current text, so once a suffix is added, later rows
        ' are compared with the suffixed name. Example: entering "Oven" when a row is already
        ' named "Oven" and Cnt is 3 gives "Oven(3)".
        If MCTFlag = False Then
            For i As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                If MainStartup.DataGridView1.Rows(i).Cells("F4tName").Value = Setup.NameTxtBx.Text Then
                    Setup.NameTxtBx.Text = Setup.NameTxtBx.Text & "(" & Cnt.ToString & ")"
                End If
            Next
            ' The default placeholder name gets the slot number, for example "F4T Name 2" for Cnt
            ' 2. If the placeholder already matched a grid row, the loop above has changed it to
            ' "F4T Name(2)", so this test no longer matches.
            If Setup.NameTxtBx.Text = "F4T Name" Then
                Setup.NameTxtBx.Text = "F4T Name " & Cnt.ToString
            End If
        Else
            For i As Integer = 0 To MainStartup.DataGridView1.Rows.Count - 1
                If MainStartup.DataGridView1.Rows(i).Cells("F4tName").Value = MCT4Setup.NameTxtBx.Text Then
                    MCT4Setup.NameTxtBx.Text = MCT4Setup.NameTxtBx.Text & "(" & Cnt.ToString & ")"
                End If
            Next
            If MCT4Setup.NameTxtBx.Text = "F4T Name" Then
                MCT4Setup.NameTxtBx.Text = "F4T Name " & Cnt.ToString
            End If
        End If

        ' Called before any link settings are applied to Mbax below.
        SetupExit.SaveAdresses(Mbax, SetupInfoTemp, ControlMain, Control)
        If MCTFlag = False Then

            ' The label text goes into the global, and the TCP branch then writes the global back
            ' to the label, so both end up holding the same string.
            GlobalVariables.IPaddr = Setup.IPLabel.Text
        Else
            GlobalVariables.IPaddr = MCT4Setup.IPLabel.Text
        End If
        Password.TextBox1.Text = ""

        ' The RTU check box chooses between the serial branch and the TCP/IP branch.
        Dim RTUSelected As Boolean = False
        If MCTFlag = False Then
            RTUSelected = Setup.ModbusRTUCkBx.Checked
        Else
            RTUSelected = MCT4Setup.ModbusRTUCkBx.Checked
        End If
        If RTUSelected = False Then
            If MCTFlag = False Then
                Setup.IPLabel.Text = GlobalVariables.IPaddr
            Else
                MCT4Setup.IPLabel.Text = GlobalVariables.IPaddr
            End If
            If MCTFlag = False Then
                ' An empty label is filled from the four octets Mbax currently holds.
                If Setup.IPLabel.Text = "" Then
                    Setup.IPLabel.Text = Mbax.IPAddr1 & "." & Mbax.IPAddr2 & "." & Mbax.IPAddr3 & "." & Mbax.IPAddr4
                End If
            Else
                If MCT4Setup.IPLabel.Text = "" Then
                    MCT4Setup.IPLabel.Text = Mbax.IPAddr1 & "." & Mbax.IPAddr2 & "." & Mbax.IPAddr3 & "." & Mbax.IPAddr4
                End If
            End If
            Dim Numbers() As String = Nothing
            If MCTFlag = False Then
                Numbers = Setup.IPLabel.Text.Split(New Char() {"."c})
            Else
                Numbers = MCT4Setup.IPLabel.Text.Split(New Char() {"."c})
            End If
            Try
                Mbax.IPAddr1 = CShort(Int32.Parse(Numbers(0)))
                Mbax.IPAddr2 = CShort(Int32.Parse(Numbers(1)))
                Mbax.IPAddr3 = CShort(Int32.Parse(Numbers(2)))
                Mbax.IPAddr4 = CShort(Int32.Parse(Numbers(3)))
                Mbax.ConnectTimeout = 5000
                Mbax.Connection = MBAXPLib.enumConnection.TCP_IP
            Catch
                MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            End Try

            ' Over TCP the network address is fixed at 1, and the port fields hold the slot
            ' number, so ComPortNumber equals Cnt.
            SetupInfoTemp.NetworkAddr = 1
            SetupInfoTemp.ComPort = Cnt

            SetupInfoTemp.ComPortNumber = CInt(SetupInfoTemp.ComPort)

            ' Clears the exists flag matching the slot. Slots 1 to 50 each have a case, and any
            ' other Cnt changes no flag.
            Select Case Cnt
                Case 1
                    MainStartup.ControllerExists1 = False
                Case 2
                    MainStartup.ControllerExists2 = False
                Case 3
                    MainStartup.ControllerExists3 = False
                Case 4
                    MainStartup.ControllerExists4 = False
                Case 5
                    MainStartup.ControllerExists5 = False
                Case 6
                    MainStartup.ControllerExists6 = False
                Case 7
                    MainStartup.ControllerExists7 = False
                Case 8
                    MainStartup.ControllerExists8 = False
                Case 9
                    MainStartup.ControllerExists9 = False
                Case 10
                    MainStartup.ControllerExists10 = False
                Case 11
                    MainStartup.ControllerExists11 = False
                Case 12
                    MainStartup.ControllerExists12 = False
                Case 13
                    MainStartup.ControllerExists13 = False
                Case 14
                    MainStartup.ControllerExists14 = False
                Case 15
                    MainStartup.ControllerExists15 = False
                Case 16
                    MainStartup.ControllerExists16 = False
                Case 17
                    MainStartup.ControllerExists17 = False
                Case 18
                    MainStartup.ControllerExists18 = False
                Case 19
                    MainStartup.ControllerExists19 = False
                Case 20
                    MainStartup.ControllerExists20 = False
                Case 21
                    MainStartup.ControllerExists21 = False
                Case 22
                    MainStartup.ControllerExists22 = False
                Case 23
                    MainStartup.ControllerExists23 = False
                Case 24
                    MainStartup.ControllerExists24 = False
                Case 25
                    MainStartup.ControllerExists25 = False
                Case 26
                    MainStartup.ControllerExists26 = False
                Case 27
                    MainStartup.ControllerExists27 = False
                Case 28
                    MainStartup.ControllerExists28 = False
                Case 29
                    MainStartup.ControllerExists29 = False
                Case 30
                    MainStartup.ControllerExists30 = False
                Case 31
                    MainStartup.ControllerExists31 = False
                Case 32
                    MainStartup.ControllerExists32 = False
                Case 33
                    MainStartup.ControllerExists33 = False
                Case 34
                    MainStartup.ControllerExists34 = False
                Case 35
                    MainStartup.ControllerExists35 = False
                Case 36
                    MainStartup.ControllerExists36 = False
                Case 37
                    MainStartup.ControllerExists37 = False
                Case 38
                    MainStartup.ControllerExists38 = False
                Case 39
                    MainStartup.ControllerExists39 = False
                Case 40
                    MainStartup.ControllerExists40 = False
                Case 41
                    MainStartup.ControllerExists41 = False
                Case 42
                    MainStartup.ControllerExists42 = False
                Case 43
                    MainStartup.ControllerExists43 = False
                Case 44
                    MainStartup.ControllerExists44 = False
                Case 45
                    MainStartup.ControllerExists45 = False
                Case 46
                    MainStartup.ControllerExists46 = False
                Case 47
                    MainStartup.ControllerExists47 = False
                Case 48
                    MainStartup.ControllerExists48 = False
                Case 49
                    MainStartup.ControllerExists49 = False
                Case 50
                    MainStartup.ControllerExists50 = False
            End Select
        Else
            ' A null SelectedItem when no port is chosen throws here and is reported as an
            ' undetected port.
            Try
                Dim Port As String = ""
                If MCTFlag = False Then
                    Port = Setup.PortCmboBx.SelectedItem.ToString
                    ' Example: "COM3" becomes "3", which parses to 3.
                    Port = Port.Replace("COM", "")
                Else
                    Port = MCT4Setup.PortCmboBx.SelectedItem.ToString
                    Port = Port.Replace("COM", "")
                End If

                Dim Port1 As Integer

                ' If the text does not parse, Connection and ComPort keep their previous values.
                If Integer.TryParse(Port, Port1) Then
                    Mbax.Connection = Port1
                    SetupInfoTemp.ComPort = Port1
                End If
            Catch
                MessageBox.Show("COM Port not detected")
            End Try

            If MCTFlag = False Then
                ' This conversion sits outside the Try above. Convert.ToInt16 throws
                ' FormatException on non-numeric text and OverflowException outside Int16 range.
                SetupInfoTemp.NetworkAddr = Convert.ToInt16(Setup.NetworkAddr.Text)
            Else
                SetupInfoTemp.NetworkAddr = Convert.ToInt16(MCT4Setup.NetworkAddr.Text)
            End If

            SetupInfoTemp.F4ChannelNumber = 0

            ' Serial parameters are applied only while Mbax reports no open connection.
            If Mbax.IsConnected() = False Then
                Dim BaudIndex As Integer
                If MCTFlag = False Then
                    BaudIndex = Setup.BaudRateCmboBx.SelectedIndex
                Else
                    BaudIndex = MCT4Setup.BaudRateCmboBx.SelectedIndex
                End If
                ' Index 0 selects 19200. Every other index, including -1 when nothing is selected,
                ' selects 9600, and the entry's BaudRate records the same value.
                If BaudIndex = 0 Then
                    Mbax.BaudRate = MBAXPLib.enumBaud.B19200
                    SetupInfoTemp.BaudRate = 19200
                Else
                    Mbax.BaudRate = MBAXPLib.enumBaud.B9600
                    SetupInfoTemp.BaudRate = 9600
                End If
                ' Frames are fixed at RTU mode with 8 data bits, no parity and one stop bit.
                Mbax.ProtocolMode = MBAXPLib.enumMode.RTU
                Mbax.Parity = MBAXPLib.enumParity.NONE
                Mbax.StopBits = MBAXPLib.enumStopBits.One
                Mbax.DataBits = MBAXPLib.enumBits.Eight
                ' The connection is reapplied from ComPort, so a port that failed to parse above
                ' falls back to whatever ComPort already held.
                Mbax.Connection = CInt(SetupInfoTemp.ComPort)
                ' The shared poll delay is narrowed to Short, so a value beyond Short range throws
                ' here.
                Mbax.DelayBetweenPoll = CShort(MainStartup.PollDelay)
            End If
        End If
        ' The row number is zero-based and the slot number is one-based, so Cnt 3 gives row 2.
        SetupInfoTemp.F4TRowNumber = Cnt - 1
        SetupInfoTemp.F4tNumber = Cnt
        ' Saving comes after every field above is set, so the stored settings include the final
        ' name, port and addresses.
        SaveSettings.SaveSetupValues(SetupInfoTemp, ControlMain, M)
        SaveMenuPw.MenuItems()
        If MCTFlag = False Then
            ' Only the Setup path creates the controller's tab page.
            InitConfig.TabPage(ControlMain, Setup, SetupInfoTemp)
        End If
    End Sub
End Class
