''' <summary>
''' Starts the controller stand-in (stubs/device/modbus_device.py, Debian's python3-pymodbus) on
''' 127.0.0.1:502, the port AxMbaxp uses when TCPIPPort is not set, with holding register 1328
''' (the F4T units register, Main1.UnitsAddr) preset to 30 (°F). It is stopped after the tests.
''' </summary>
Public Class ModbusDeviceFixture
    Implements System.IDisposable

    Private ReadOnly Device As System.Diagnostics.Process
    ' test.sh ends the process named in this file when the test process dies before Dispose.
    Private ReadOnly PidFile As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(ModbusDeviceFixture).Assembly.Location), "modbus_device.pid")

    Public Sub New()
        Dim Dir As New System.IO.DirectoryInfo(System.IO.Path.GetDirectoryName(GetType(ModbusDeviceFixture).Assembly.Location))
        Do Until Dir Is Nothing OrElse System.IO.File.Exists(System.IO.Path.Combine(Dir.FullName, "stubs", "device", "modbus_device.py"))
            Dir = Dir.Parent
        Loop
        Dim Script As String = System.IO.Path.Combine(Dir.FullName, "stubs", "device", "modbus_device.py")
        Device = System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo("/usr/bin/python3", """" & Script & """ --port 502 --hr 1328=30") With {.UseShellExecute = False})
        System.IO.File.WriteAllText(PidFile, CStr(Device.Id))
        ' Wait up to 10 s until the device takes connections.
        For i As Integer = 1 To 100
            Try
                Using Probe As New System.Net.Sockets.TcpClient("127.0.0.1", 502)
                End Using
                Exit For
            Catch ex As System.Net.Sockets.SocketException
                System.Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    Public Sub Dispose() Implements System.IDisposable.Dispose
        Device.Kill()
        Device.WaitForExit()
        System.IO.File.Delete(PidFile)
    End Sub
End Class

Public Class ModbusTests
    Implements IClassFixture(Of ModbusDeviceFixture)

    ''' <summary>An F4T on the device stand-in, as the program's settings name it.</summary>
    Friend Shared Function F4TSetup() As SetupInfo
        Dim SetupInfoTemp As New SetupInfo
        SetupInfoTemp.IPAddress = "127.0.0.1"
        SetupInfoTemp.NetworkAddr = 1
        SetupInfoTemp.F4ChannelNumber = 0
        Return SetupInfoTemp
    End Function

    ''' <summary>A port set up the way the program sets one from SetupInfo.IPAddress.</summary>
    Friend Shared Function OpenPort(SetupInfoTemp As SetupInfo) As AxMBAXPLib.AxMbaxp
        Dim ComPort As New AxMBAXPLib.AxMbaxp
        Dim IPParts() As String = SetupInfoTemp.IPAddress.ToString.Split("."c)
        ComPort.IPAddr1 = CShort(IPParts(0))
        ComPort.IPAddr2 = CShort(IPParts(1))
        ComPort.IPAddr3 = CShort(IPParts(2))
        ComPort.IPAddr4 = CShort(IPParts(3))
        ComPort.ConnectTimeout = 5000
        Assert.True(ComPort.OpenConnection())
        Return ComPort
    End Function

    <Fact>
    Public Sub F4TSetpointIsWrittenToTheControllerAndReadBack()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        Dim ControlMain As New Main1

        F4TSetStatic.Setpoint(SetupInfoTemp, "1", "42.5")

        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.SetPoint1Addr, 2, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        For i As Integer = 1 To 500
            If Not ComPort.IsBusy(0) Then Exit For
            System.Threading.Thread.Sleep(10)
        Next
        Assert.Equal(0, CInt(ComPort.GetResult(0)))
        Assert.Equal(42.5F, ComPort.Float(0, 0))
        ComPort.CloseConnection()
    End Sub

    ''' <summary>A setpoint for a controller saved with a malformed address reaches no controller, not the one the link had before.</summary>
    <Fact>
    Public Sub F4TSetpointWithAMalformedAddressIsNotSentToTheLastController()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        F4TSetStatic.Setpoint(SetupInfoTemp, "1", "42.5")
        Dim Malformed As SetupInfo = F4TSetup()
        Malformed.IPAddress = "127.0.0"
        ' The link's address is still the last controller's.
        Dim Link As AxMBAXPLib.AxMbaxp = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Link.IPAddr1 = 127 : Link.IPAddr2 = 0 : Link.IPAddr3 = 0 : Link.IPAddr4 = 1

        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Assert.ThrowsAny(Of Exception)(Sub() F4TSetStatic.Setpoint(Malformed, "1", "99"))
        Closer.Stop()

        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, New Main1().SetPoint1Addr, 2, MainStartup.UpdateRate0)
        ComPort.UpdateOnce(0)
        For i As Integer = 1 To 500
            If Not ComPort.IsBusy(0) Then Exit For
            System.Threading.Thread.Sleep(10)
        Next
        Assert.Equal(42.5F, ComPort.Float(0, 0))
        ComPort.CloseConnection()
        Link.CloseConnection()
    End Sub

    <Fact>
    Public Sub F4TUnitsAreReadFromTheController()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        Dim ControlMain As New Main1
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)

        Read.F4TUnits(SetupInfoTemp, ControlMain, ComPort)

        Assert.Equal("30", ControlMain.Units0.ToString)
        Assert.Equal(Chr(176) & "F", ControlMain.Units)
        ComPort.CloseConnection()
    End Sub

    ''' <summary>An error flag left from an earlier failed read does not make the units read take the register before the reply.</summary>
    <Fact>
    Public Sub F4TUnitsAreReadFromTheControllerAfterAnEarlierCommError()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        Dim ControlMain As New Main1
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        ControlMain.CommError = True

        Read.F4TUnits(SetupInfoTemp, ControlMain, ComPort)

        Assert.Equal("30", ControlMain.Units0.ToString)
        Assert.Equal(Chr(176) & "F", ControlMain.Units)
        Assert.False(ControlMain.CommError)
        ComPort.CloseConnection()
    End Sub

    ''' <summary>
    ''' An F4T that reports profile 2 as its current profile (16588) when its panel loads: the
    ''' panel's profile list shows profile 2, the one a START sends.
    ''' </summary>
    <Fact>
    Public Sub F4TPanelSelectsTheProfileTheControllerReports()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 16588, MainStartup.UpdateRate0)
        ComPort.Register(0, 0) = 2
        ComPort.UpdateOnce(0)
        Assert.True(WaitFor.F4CommOK(ComPort))
        Dim ControlMain As New Main1 With {.SetupInfoTemp = SetupInfoTemp}
        GetType(Main1).GetField("ComPort", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(ControlMain, ComPort)
        ControlMain.ProfileCmBx.Items.AddRange({"1:WARM", "2:SOAK", "3:COOL"})

        GetType(Main1).GetMethod("ConfigureCurrentProfile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ControlMain, Nothing)

        Assert.Equal("2:SOAK", ControlMain.ProfileCmBx.SelectedItem)
        Assert.False(ControlMain.CommError)
        ComPort.CloseConnection()
    End Sub

    ''' <summary>
    ''' The live-value job: an F4T saved at the device stand-in is loaded when the program starts,
    ''' its link polls loop 1's process value (a float) and the station's panel shows it.
    ''' </summary>
    <Fact>
    Public Sub SavedF4TShowsThePolledProcessValueOnItsPanel()
        Dim Folder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        System.IO.Directory.CreateDirectory(Folder)
        Dim Saved As SetupInfo = F4TSetup()
        Saved.SaveFlag = GlobalVariables.Version
        Saved.F4tName = "Oven 1" : Saved.F4tNumber = 1 : Saved.ComPort = 1 : Saved.F4TRowNumber = 0 : Saved.ComPortArray(0) = 1
        Saved.F4TConfig = "1" : Saved.Loop1 = "YES" : Saved.ZoneButton1 = "YES" : Saved.ZoneName1 = "Zone 1" : Saved.ZoneLoopComboBox1 = 0
        Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Folder, "SettingsF4T1.XML"), Saved, GetType(SetupInfo)))

        ' The controller holds 72.5 in loop 1's process value, written as the program writes a float.
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(Saved)
        ComPort.PresetMultipleRegisters(0, Saved.NetworkAddr, New Main1().ZoneTempAddr1, 2, MainStartup.UpdateRate0)
        ComPort.Float(0, 0) = 72.5F
        ComPort.UpdateOnce(0)
        For i As Integer = 1 To 500
            If Not ComPort.IsBusy(0) Then Exit For
            System.Threading.Thread.Sleep(10)
        Next
        ComPort.CloseConnection()

        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Try
            Main.Show()
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until MainStartup.ControlMain1.ZoneValue1.Text.StartsWith("72.5") Or DateTime.Now > Deadline
                Application.DoEvents()
                System.Threading.Thread.Sleep(20)
            Loop
            Assert.StartsWith("72.5", MainStartup.ControlMain1.ZoneValue1.Text)
        Finally
            ' The station's panel is shared; it is taken out before the window closes and disposes its tabs.
            If Main.MainTab.TabCount > 1 Then Main.MainTab.TabPages(1).Controls.Clear()
            Main.Close()
            ' Its timers stop too: a chart tick left running on the closed link shows its error boxes in later tests.
            Dim Panel = MainStartup.ControlMain1
            Panel.ArrayTimer.Enabled = False : Panel.DataTimer.Enabled = False : Panel.ChartTimer.Enabled = False : Panel.AlarmTimer.Enabled = False
            System.IO.File.Delete(System.IO.Path.Combine(Folder, "SettingsF4T1.XML"))
        End Try
    End Sub

    ''' <summary>
    ''' A restart with two saved F4Ts (saved as StartupTests' restart test saves its stations): the
    ''' start selects station 1's tab, and station 2 polls from the start too, so its panel holds
    ''' the controller's loop 1 value without its tab being selected.
    ''' </summary>
    <Fact>
    Public Sub RestartWithTwoSavedF4TsPollsTheSecondWithoutItsTab()
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(F4TSetup())
        ComPort.PresetMultipleRegisters(0, 1, New Main1().ZoneTempAddr1, 2, MainStartup.UpdateRate0)
        ComPort.Float(0, 0) = 61.5F
        ComPort.UpdateOnce(0)
        Assert.True(WaitFor.F4CommOK(ComPort))
        StartupTests.ClearSavedControllers()
        Dim Forms = Global.Profile.Utility.My.MyProject.Forms
        For k As Integer = 1 To 2
            Dim Saved As SetupInfo = F4TSetup()
            Saved.SaveFlag = GlobalVariables.Version
            Saved.F4tName = "Oven " & k : Saved.F4tNumber = k : Saved.ComPort = k : Saved.ComPortNumber = k : Saved.F4TRowNumber = k - 1 : Saved.ComPortArray(0) = k
            Saved.F4TConfig = "1" : Saved.Loop1 = "YES" : Saved.ZoneButton1 = "YES" : Saved.ZoneName1 = "Zone 1" : Saved.ZoneLoopComboBox1 = 0
            ' The bands the add form saves: the trend of a loaded panel parses them.
            Saved.BandHigh = "5" : Saved.BandLow = "-5" : Saved.BandHigh2 = "5" : Saved.BandLow2 = "-5"
            ' Station 2 saved as Add New F4T Online saves it, while the grid holds station 1's row only:
            ' its zone in use is put on the chart with its pen on.
            If k = 2 Then Forms.MainStartup.DataGridView1.Rows.Clear() : Forms.MainStartup.DataGridView1.Rows.Add() : SetupExit2.SaveAdresses(Saved, New Main1, Forms.IControl2, Forms.IAlarm1_2, Forms.IAlarm2_2, Forms.ISetupGraph2, Forms.Itune2, Forms.IDataLogSetup2, Forms.ISoftAlarms2, ComPort, Forms.IProfileEditor2, Forms.IProfile1_2, Forms.IVariables2)
            Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\SettingsF4T" & k & ".XML"), Saved, GetType(SetupInfo)))
        Next
        ComPort.CloseConnection()

        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Main.Show()
        Try
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until MainStartup.ControlMain2.ZoneValue1.Text.StartsWith("61.5") Or DateTime.Now > Deadline : Application.DoEvents() : Loop
            Assert.Same(Main.MainTab.TabPages(1), Main.MainTab.SelectedTab)
            Assert.StartsWith("61.5", MainStartup.ControlMain2.ZoneValue1.Text)
            ' Its tab opened, station 2's trend draws the polled value.
            Main.MainTab.SelectedTab = Main.MainTab.TabPages(2)
            Deadline = DateTime.Now.AddSeconds(10)
            Do Until MainStartup.ControlMain2.Chart1.Series("Zone 1").Points.Count > 0 Or DateTime.Now > Deadline : Application.DoEvents() : Loop
            Assert.Equal(61.5, MainStartup.ControlMain2.Chart1.Series("Zone 1").Points(0).YValues(0))
        Finally
            ' The two panels are shared: they are taken out before the window disposes its tabs.
            For i As Integer = 1 To 2 : Main.MainTab.TabPages(i).Controls.Clear() : Next
            Main.Close()
            StartupTests.ClearSavedControllers()
            ' Their timers are stopped, as MainStartup's Remove does, so that they don't tick on into the next test.
            For Each Panel As Main1 In {MainStartup.ControlMain1, MainStartup.ControlMain2}
                Panel.ArrayTimer.Enabled = False : Panel.DataTimer.Enabled = False : Panel.ChartTimer.Enabled = False : Panel.AlarmTimer.Enabled = False
            Next
        End Try
    End Sub

    ''' <summary>A start with an F4T saved as station 21 keeps its saved report settings as station 21's, as for 1 to 20.</summary>
    <Fact>
    Public Sub StartWithStation21KeepsItsReportSettings()
        StartupTests.ClearSavedControllers()
        Dim Folder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        Dim Saved As SetupInfo = F4TSetup()
        Saved.SaveFlag = GlobalVariables.Version
        Saved.F4tName = "Oven 21" : Saved.F4tNumber = 21 : Saved.ComPort = 21 : Saved.ComPortNumber = 21 : Saved.F4TRowNumber = 0 : Saved.ComPortArray(0) = 21
        Saved.F4TConfig = "1" : Saved.Loop1 = "YES" : Saved.ZoneButton1 = "YES" : Saved.ZoneName1 = "Zone 1" : Saved.ZoneLoopComboBox1 = 0
        Saved.BandHigh = "5" : Saved.BandLow = "-5" : Saved.BandHigh2 = "5" : Saved.BandLow2 = "-5"
        Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Folder, "SettingsF4T21.XML"), Saved, GetType(SetupInfo)))
        Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Folder, "ReportSettings21.XML"), New ReportMgr With {.ReportCkBx = True}, GetType(ReportMgr)))
        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Main.Show()
        Try
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(30)
            Do Until CBool(MainStartup.ReportSettings21.ReportCkBx) Or DateTime.Now > Deadline : Application.DoEvents() : Loop
            Assert.True(CBool(MainStartup.ReportSettings21.ReportCkBx))
        Finally
            Closer.Stop()
            For i As Integer = 1 To Main.MainTab.TabCount - 1 : Main.MainTab.TabPages(i).Controls.Clear() : Next
            Main.Close()
            StartupTests.ClearSavedControllers()
            System.IO.File.Delete(System.IO.Path.Combine(Folder, "ReportSettings21.XML"))
            MainStartup.ReportSettings21 = New ReportMgr
            Dim Panel As Main1 = MainStartup.ControlMain21
            Panel.ArrayTimer.Enabled = False : Panel.DataTimer.Enabled = False : Panel.ChartTimer.Enabled = False : Panel.AlarmTimer.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Three saved F4Ts, the middle one removed through Remove Selected F4T/F4 or PM From Network
    ''' (answered Yes): when the watch (CheckforTCP) finds its address online its link stays
    ''' closed, and the third station's tab stays enabled.
    ''' </summary>
    <Fact>
    Public Sub RemovedStationsLinkStaysClosedAndTheNextTabEnabled()
        StartupTests.ClearSavedControllers()
        For k As Integer = 1 To 3
            Dim Saved As SetupInfo = F4TSetup()
            Saved.SaveFlag = GlobalVariables.Version
            Saved.F4tName = "Oven " & k : Saved.F4tNumber = k : Saved.ComPort = k : Saved.ComPortNumber = k : Saved.F4TRowNumber = k - 1 : Saved.ComPortArray(0) = k
            Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\SettingsF4T" & k & ".XML"), Saved, GetType(SetupInfo)))
        Next
        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Main.Show()
        Dim Yes As New Timer With {.Interval = 300}
        AddHandler Yes.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(F) F.GetType().Name = "MessageBoxForm").ToList().ForEach(Sub(F) F.DialogResult = DialogResult.Yes)
        Try
            Dim Oven3 As TabPage = Main.MainTab.TabPages(3)
            Main.DataGridView1.CurrentCell = Main.DataGridView1.Rows(1).Cells(0)
            Yes.Start()
            ' No user is logged in; the item is enabled as a logged-in user's menus have it.
            Main.RemoveF4TMenuItem.Enabled = True
            Main.RemoveF4TMenuItem.PerformClick()
            ' Its scheduled reads fail on the closed link (ComError2), and the watch scans its address.
            Dim Deadline As DateTime = DateTime.Now.AddSeconds(15)
            Do Until DateTime.Now > Deadline Or Main.AxMbaxp2.IsConnected()
                If MainStartup.ComError2 Then CheckforTCP.F4TsAsync(MainStartup.SavedIPs)
                Application.DoEvents()
            Loop
            Assert.True(MainStartup.ComError2)
            Assert.False(Main.AxMbaxp2.IsConnected())
            Assert.True(Oven3.Enabled)
        Finally
            Yes.Stop()
            For i As Integer = 1 To Main.MainTab.TabCount - 1 : Main.MainTab.TabPages(i).Controls.Clear() : Next
            Main.Close()
            StartupTests.ClearSavedControllers()
            ' The shared panels loaded here load (and poll) no more: the next start gets fresh ones. Their
            ' timers are stopped first, as MainStartup's Remove does, so that they don't tick on into the next test.
            For Each Panel As Main1 In {MainStartup.ControlMain1, MainStartup.ControlMain3}
                Panel.ArrayTimer.Enabled = False : Panel.DataTimer.Enabled = False : Panel.ChartTimer.Enabled = False : Panel.AlarmTimer.Enabled = False
            Next
            MainStartup.ControlMain1 = New Main1 : MainStartup.ControlMain3 = New Main1
        End Try
    End Sub

    ''' <summary>
    ''' A profile made in an F4T station's editor with Create New Profile and Insert After, its
    ''' steps' time boxes left as they show (0) or typed, is sent: each step's registers hold
    ''' its type, time and setpoint (the Instant Change step's SP1).
    ''' </summary>
    <Fact>
    Public Sub NewProfileStepsAreSentAsTheirBoxesShow()
        Dim Info = MainStartup.SetupInfo1
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 0
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        Dim Editor = Global.Profile.Utility.My.MyProject.Forms.IProfileEditor1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Call New Main1 With {.Name = "ControlMain1", .SetupInfoTemp = Info}.ProfileEditorMenuItem.PerformClick()
            Application.DoEvents()
            Editor.CreateProfileBtn.PerformClick()
            Editor.StepTypeCmboBx.SelectedItem = "Soak"
            Editor.InsertAfterBtn.PerformClick()
            Editor.StepTypeCmboBx.SelectedItem = "Instant Change"
            Editor.MinTxBx.Text = "2"
            Editor.SP1TxBx.Text = "80"
            Editor.InsertAfterBtn.PerformClick()
            Editor.StepTypeCmboBx.SelectedItem = "End"
            Editor.SendF4Btn.PerformClick()

            ' Step n's block starts at 19094 + (n - 1) * 170: type, then hours, minutes, seconds.
            Dim Expected(,) As Integer = {{87, 0, 0, 0}, {1927, 0, 2, 0}, {27, 0, 0, 0}}
            For StepIndex As Integer = 0 To 2
                Port.ReadHoldingRegisters(0, 1, 19094 + StepIndex * 170, 8, MainStartup.UpdateRate0)
                Port.UpdateOnce(0)
                Assert.True(WaitFor.F4CommOK(Port))
                For k As Integer = 0 To 3
                    Assert.Equal(Expected(StepIndex, k), CInt(Port.Register(0, CShort(k * 2))))
                Next
            Next
            Port.ReadHoldingRegisters(0, 1, 19114 + 170, 2, MainStartup.UpdateRate0)
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
            Assert.Equal(80.0F, Port.Float(0, 0))
        Finally
            Editor.Close()
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Editing the F4T profile listed first while slot 1 has no name (list entry 0 is "2:A") writes
    ''' slot 2 to 18888: the slot whose number register, 48004, holds its profile number.
    ''' </summary>
    <Fact>
    Public Sub EditedF4TProfileAfterAnEmptySlotIsSentToItsOwnSlot()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        Dim ComPort As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        For Each Preset As Integer() In {({48000, 1}), ({48002, 0}), ({48004, 2}), ({18888, 0})}
            ComPort.PresetSingleRegister(0, 1, Preset(0), MainStartup.UpdateRate0)
            ComPort.Register(0, 0) = CShort(Preset(1))
            ComPort.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(ComPort))
        Next
        Dim ControlMain As New Main1
        ControlMain.ProfileNameArray(1) = "2:A"
        Dim Editor As New ProfileEditor
        Editor.TempProfile = CType(GetType(ProfileEditor).GetMethod("GetProfile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Editor, Nothing), DataTable)
        Editor.TempProfile.Rows.Add(Editor.TempProfile.NewRow())
        Editor.TempProfile.Rows(0)("StepType") = "End"
        Editor.StepTypeCmboBx.SelectedItem = "End"
        Editor.ProfileLstBx.Items.Add("2:A")
        Editor.ProfileLstBx.SelectedIndex = 0
        Editor.EditProfileFlag = True
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Send.ProfileValues(ControlMain, ComPort, SetupInfoTemp, Editor, New Profile1)
            ComPort.ReadHoldingRegisters(0, 1, 18888, 1, MainStartup.UpdateRate0)
            ComPort.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(ComPort))
            Assert.Equal(2, CInt(ComPort.Register(0, 0)))
        Finally
            Closer.Stop()
            ComPort.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' In an F4T station's editor listing "1:A" and "2:B" (numbers 11 and 12 in 48002 and 48004),
    ''' deleting A and then B, now listed first, sends B's number 12 to 18888 and blanks B's name; a
    ''' delete tried while the controller can't be reached first changes nothing, and on a PM station
    ''' (channel 10) it keeps the profile's table and says nothing was deleted.
    ''' </summary>
    <Fact>
    Public Sub DeletingTwoF4TProfilesInARowDeletesTheSecondBySlot()
        Dim Info = MainStartup.SetupInfo1
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 0
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        Dim Preset = Sub(Values As Integer()())
                         For Each Pair In Values
                             Port.PresetSingleRegister(0, 1, Pair(0), MainStartup.UpdateRate0)
                             Port.Register(0, 0) = CShort(Pair(1))
                             Port.UpdateOnce(0)
                             Assert.True(WaitFor.F4CommOK(Port))
                         Next
                     End Sub
        ' Names: slot 1 at 16886, slot 2 at 16926, one character per register.
        Preset({({16886, AscW("A")}), ({16926, AscW("B")}), ({48002, 11}), ({48004, 12})})
        Dim Editor = Global.Profile.Utility.My.MyProject.Forms.IProfileEditor1
        Dim Yes As New Timer With {.Interval = 200}
        Dim Shown As New List(Of String)
        AddHandler Yes.Tick, Sub()
                                 For Each Box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                     If Not Box.GetType().Name.Contains("MessageBox") Then Continue For
                                     Shown.Add(CStr(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)))
                                     Dim YesBtn = Box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                     If YesBtn IsNot Nothing Then YesBtn.PerformClick() Else Box.Close()
                                 Next
                             End Sub
        Yes.Start()
        Try
            Call New Main1 With {.Name = "ControlMain1", .SetupInfoTemp = Info}.ProfileEditorMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal({"1:A", "2:B"}, Editor.ProfileLstBx.Items.Cast(Of String).ToArray())
            ' A delete while the controller can't be reached leaves both listed and A's name kept.
            Port.CloseConnection()
            Editor.ProfileLstBx.SelectedIndex = 0
            Editor.DeleteProfileBtn.PerformClick()
            Assert.Equal({"1:A", "2:B"}, Editor.ProfileLstBx.Items.Cast(Of String).ToArray())
            Assert.NotEqual("", MainStartup.ControlMain1.ProfileNameArray(0))
            Assert.True(Port.OpenConnection())
            Editor.ProfileLstBx.SelectedIndex = 0
            Editor.DeleteProfileBtn.PerformClick()
            Assert.Equal({"2:B"}, Editor.ProfileLstBx.Items.Cast(Of String).ToArray())
            Editor.DeleteProfileBtn.PerformClick()
            Port.ReadHoldingRegisters(0, 1, 18888, 1, MainStartup.UpdateRate0)
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
            Assert.Equal(12, CInt(Port.Register(0, 0)))
            Assert.Equal("", MainStartup.ControlMain1.ProfileNameArray(1))
            Editor.ProfileLstBx.SelectedIndex = Editor.ProfileLstBx.Items.Add("1:PROFILE1")
            Info.F4ChannelNumber = 10
            MainStartup.ControlMain1.ProfileTable1.Rows.Add(MainStartup.ControlMain1.ProfileTable1.NewRow())
            Port.CloseConnection()
            Shown.Clear()
            Editor.DeleteProfileBtn.PerformClick()
            Assert.NotEmpty(MainStartup.ControlMain1.ProfileTable1.Rows)
            Assert.DoesNotContain("Profile has been deleted", Shown)
        Finally
            Editor.Close()
            Yes.Stop()
            Info.F4ChannelNumber = 0
            Port.OpenConnection()    ' closed still if an offline delete's check failed
            Preset({({16886, 0}), ({16926, 0}), ({48002, 0}), ({48004, 0})})
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' An F4T profile whose log-data register (19038) holds 106 is read into the station's editor
    ''' with its box already ticked: the box stays ticked and the row keeps "Yes", the value a send
    ''' turns back into 106.
    ''' </summary>
    <Fact>
    Public Sub ReadF4TProfileKeepsItsLogDataTicked()
        Dim Info = MainStartup.SetupInfo1
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 0
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        For Each Preset In {({18920, 1}), ({19094, 27}), ({19038, 106})}
            Port.PresetSingleRegister(0, 1, Preset(0), MainStartup.UpdateRate0)
            Port.Register(0, 0) = CShort(Preset(1))
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
        Next
        Dim Editor = Global.Profile.Utility.My.MyProject.Forms.IProfileEditor1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Call New Main1 With {.Name = "ControlMain1", .SetupInfoTemp = Info}.ProfileEditorMenuItem.PerformClick()
            Application.DoEvents()
            Editor.LogDataCkBx.Checked = True
            Editor.ProfileLstBx.SelectedIndex = Editor.ProfileLstBx.Items.Add("1:Bake")
            Assert.True(Editor.LogDataCkBx.Checked)
            Assert.Equal("Yes", Editor.TempProfile.Rows(0)("LogData").ToString)
        Finally
            Editor.Close()
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' A PM profile's Ramp Time step to 72.5 (4502, a float, low word first) is read into the
    ''' editor's table with its decimals.
    ''' </summary>
    <Fact>
    Public Sub ReadPMProfileKeepsAFractionalSetpoint()
        Dim Info = F4TSetup()
        Info.F4ChannelNumber = 10
        Dim Port = OpenPort(Info)
        For Each Preset In {({4500, 143}), ({4502, 0}), ({4503, 17041}), ({4600, 27})}
            Port.PresetSingleRegister(0, 1, Preset(0), MainStartup.UpdateRate0)
            Port.Register(0, 0) = CShort(Preset(1))
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
        Next
        Dim Editor As New ProfileEditor
        Editor.TempProfile = CType(GetType(ProfileEditor).GetMethod("GetProfile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Editor, Nothing), DataTable)
        Editor.ProfileLstBx.SelectedIndex = Editor.ProfileLstBx.Items.Add("1:Bake")
        ReadProfile.FromPM(New Main1, Port, Info, Editor)
        Port.CloseConnection()
        Assert.Equal(72.5, CDbl(Editor.TempProfile.Rows(0)("TargetSP1")))
    End Sub

    ''' <summary>
    ''' Auto for loop 3 of an MCT4 station (channel 20) writes register 9 on the controller: the
    ''' manual status with loop 3's bit (4) cleared, 5 giving 1.
    ''' </summary>
    <Fact>
    Public Sub Mct4AutoOnLoop3IsWrittenToTheController()
        Dim Info = MainStartup.SetupInfo1
        Dim Channel As Integer = Info.F4ChannelNumber
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 20
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Port.PresetSingleRegister(0, 1, 9, MainStartup.UpdateRate0)
            Port.Register(0, 0) = 5
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
            MainStartup.ControlMain1.ManualStatus = 5
            Dim Window As New Control1 With {.Text = "Static Setpoint 1"}
            GetType(Control1).GetMethod("Auto3Btn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})

            Port.ReadHoldingRegisters(0, 1, 9, 1, MainStartup.UpdateRate0)
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
            Assert.Equal(1, CInt(Port.Register(0, 0)))
        Finally
            Closer.Stop()
            Port.CloseConnection()
            Info.F4ChannelNumber = Channel
        End Try
    End Sub

    ''' <summary>
    ''' A data log started at a file reader's start (channel 10) with file 7 current (the third
    ''' register of its current-profile block) names that file as the active profile.
    ''' </summary>
    <Fact>
    Public Sub DataLogAtStartOnAFileReaderNamesItsCurrentFile()
        Dim Info = MainStartup.SetupInfo1
        Dim Channel As Integer = Info.F4ChannelNumber
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 10 : Info.RuiOffset = 0
        Dim Panel = MainStartup.ControlMain1
        Panel.Name = "ControlMain1" : Panel.EnableLbl.Text = "OFF"
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "ModbusTests" & Guid.NewGuid().ToString("N"))
        Try
            For Each Preset In {({Panel.ProfileStatusAddr, 2}), ({Panel.CurrentProfileAddr + 2, 7})}
                Port.PresetSingleRegister(0, 1, Preset(0), MainStartup.UpdateRate0)
                Port.Register(0, 0) = CShort(Preset(1))
                Port.UpdateOnce(0)
                Assert.True(WaitFor.F4CommOK(Port))
            Next
            MainMenuTests.Answering(Sub() EnableDataLog.AtStartup(Panel, New DataLogSettings With {.DataFileFolderPath = Folder, .DateFormat = "MM/dd/yyyy"}))
            Assert.Equal("Current File: 7", Panel.ActiveProfileName)
        Finally
            Panel.DataTimer.Enabled = False
            Port.CloseConnection()
            Info.F4ChannelNumber = Channel
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    ''' <summary>An F4 profile name holding a character Chr cannot decode (300) is reported, not dropped in silence.</summary>
    <Fact>
    Public Sub F4ProfileNameThatCannotBeDecodedIsReported()
        Dim SetupInfoTemp As SetupInfo = F4TSetup()
        SetupInfoTemp.F4ChannelNumber = 1
        Dim Port As AxMBAXPLib.AxMbaxp = OpenPort(SetupInfoTemp)
        Try
            Port.PresetSingleRegister(0, 1, 3500, MainStartup.UpdateRate0)
            Port.Register(0, 0) = 300
            Port.UpdateOnce(0)
            Assert.True(WaitFor.F4CommOK(Port))
            Dim Texts = MainMenuTests.Answering(Sub() ReadF4Profile.Names(New Main1, Port, SetupInfoTemp, New Profile1, 3500, 0, New ProfileEditor))
            Assert.Contains(Assert.ThrowsAny(Of ArgumentException)(Sub() Chr(300)).Message, Texts)
        Finally
            Port.PresetSingleRegister(0, 1, 3500, MainStartup.UpdateRate0)
            Port.Register(0, 0) = 0
            Port.UpdateOnce(0)
            WaitFor.F4CommOK(Port)
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' The serial link moves on once the station it polls has finished its pass: with station 2 done
    ''' and station 1 not, the next result hands the link to station 1 and clears station 2's flag
    ''' (MainStartup.AxMbaxp51Serial_ResultOk).
    ''' </summary>
    <Fact>
    Public Sub SerialLinkMovesOnWhenThePolledStationIsDone()
        Dim Main = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Dim Grid As DataGridView = Main.DataGridView1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Grid.Rows.Clear()
        Grid.Rows.Add(2)
        Grid("NetworkAddress", 0).Value = "Slave #: 1" : Grid("NetworkAddress", 1).Value = "Slave #: 2"
        MainStartup.LastSerialComs = 2 : MainStartup.SerialComsFinished1 = 0 : MainStartup.SerialComsFinished2 = -1
        Try
            GetType(MainStartup).GetMethod("AxMbaxp51Serial_ResultOk", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {Nothing, New AxMBAXPLib._DMbaxpEvents_ResultOkEvent(1)})
            Assert.Equal(1, MainStartup.LastSerialComs)
            Assert.Equal(0S, MainStartup.SerialComsFinished2)    ' station 2's next turn is a new pass
        Finally
            Closer.Stop()
            Grid.Rows.Clear()
            MainStartup.LastSerialComs = 0 : MainStartup.SerialComsFinished2 = 0
        End Try
    End Sub

    ''' <summary>
    ''' An F4 soak step waiting on analog input 1 (enable 4021, value 4022, as the profile send
    ''' writes them) is read into the editor's table with that value.
    ''' </summary>
    <Fact>
    Public Sub ReadF4ProfileKeepsTheAnalogWaitValue()
        Dim Info = F4TSetup()
        Info.F4ChannelNumber = 1
        Dim Port = OpenPort(Info)
        Try
            For Each Preset In {({4003, 3}), ({4021, 1}), ({4022, 755})}
                Port.PresetSingleRegister(0, 1, Preset(0), MainStartup.UpdateRate0)
                Port.Register(0, 0) = CShort(Preset(1))
                Port.UpdateOnce(0)
                Assert.True(WaitFor.F4CommOK(Port))
            Next
            Dim Editor As New ProfileEditor
            Editor.ProfileLstBx.SelectedIndex = Editor.ProfileLstBx.Items.Add("1:Bake")
            GetF4Profile.FromF4(New Main1, Port, Info, New Profile1, Editor)
            Assert.Equal(755.0, CDbl(Editor.TempProfile.Rows(0)("WaitAnlgValue1")))
        Finally
            For Each Address In {4003, 4021, 4022}
                Port.PresetSingleRegister(0, 1, Address, MainStartup.UpdateRate0)
                Port.Register(0, 0) = 0
                Port.UpdateOnce(0)
                WaitFor.F4CommOK(Port)
            Next
            Port.CloseConnection()
        End Try
    End Sub
End Class

''' <summary>
''' The panel's profile run on the device stand-in, in a process of its own (test.sh runs each class
''' alone): the station's panel is shared, and a run left on it would go on into the next start.
''' </summary>
Public Class PanelProfileRunTests
    Implements IClassFixture(Of ModbusDeviceFixture)

    ''' <summary>
    ''' The panel's profile START and STOP on an F4T restored at start: START writes the picked
    ''' profile (16558) and the start command (1782 to 16562), STOP 148 to 16566, through the
    ''' station's own link, and the program's main window stays open.
    ''' </summary>
    <Fact>
    Public Sub PanelProfileStartAndStopWriteTheControllerAndTheProgramStaysOpen()
        StartupTests.ClearSavedControllers()
        Dim Folder As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        System.IO.Directory.CreateDirectory(Folder)
        Dim Saved As SetupInfo = ModbusTests.F4TSetup()
        Saved.SaveFlag = GlobalVariables.Version
        Saved.F4tName = "Oven 1" : Saved.F4tNumber = 1 : Saved.ComPort = 1 : Saved.F4TRowNumber = 0 : Saved.ComPortArray(0) = 1
        Saved.F4TConfig = "1" : Saved.Loop1 = "YES" : Saved.ProfileUsed = True
        Assert.True(XmlFileHelper.SaveXML(System.IO.Path.Combine(Folder, "SettingsF4T1.XML"), Saved, GetType(SetupInfo)))

        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Dim ComPort As AxMBAXPLib.AxMbaxp = ModbusTests.OpenPort(Saved)
        Dim ReadBack = Function(Address As Integer) As Integer
                           ComPort.ReadHoldingRegisters(0, Saved.NetworkAddr, Address, 1, MainStartup.UpdateRate0)
                           ComPort.UpdateOnce(0)
                           For i As Integer = 1 To 500
                               If Not ComPort.IsBusy(0) Then Exit For
                               System.Threading.Thread.Sleep(10)
                           Next
                           Return ComPort.Register(0, 0)
                       End Function
        Try
            Main.Show()
            Application.DoEvents()
            Dim Panel As Main1 = MainStartup.ControlMain1
            Panel.ProfileCmBx.Items.Add("2:SOAK")
            Panel.ProfileCmBx.SelectedIndex = 0
            Panel.ProfileStatusValue1.Text = "Idle"
            ' Enabled as for a logged-in user with profile control (nobody is logged in here).
            Panel.ButtonStartProfile.Enabled = True
            Panel.ButtonStartProfile.PerformClick()
            Assert.Equal(2, ReadBack(16558))
            Assert.Equal(1782, ReadBack(16562))

            Panel.ProfileStatusValue1.Text = "Running"
            Panel.RemoteStopFlag = True
            Panel.ButtonStartProfile.PerformClick()
            Assert.Equal(148, ReadBack(16566))
            Application.DoEvents()
            Assert.False(Main.IsDisposed)
            Assert.True(Main.Visible)
        Finally
            ' The station's panel is shared with the next start: its run ends as the controller reports
            ' it, and the trend the start began stops.
            MainStartup.ControlMain1.ProfileStatusValue1.Text = "Terminated"
            MainStartup.ControlMain1.ChartTimer.Enabled = False
            MainStartup.ControlMain1.ProfileCmBx.Items.Clear()
            ComPort.CloseConnection()
            If Main.MainTab.TabCount > 1 Then Main.MainTab.TabPages(1).Controls.Clear()
            Main.Close()
            StartupTests.ClearSavedControllers()
        End Try
    End Sub
End Class
