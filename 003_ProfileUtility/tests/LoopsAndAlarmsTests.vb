''' <summary>
''' Station 1's loop and alarm windows on an F4T at the device stand-in: the values the program polls
''' reach the windows' labels, the alarms in use open with their names, PID sets reads loop 2 at its
''' own block, and the windows close with Return.
''' </summary>
Public Class LoopsAndAlarmsTests
    Implements IClassFixture(Of ModbusDeviceFixture)

    ''' <summary>
    ''' Shared handle to the project's default form instances. Windows reached through it are the
    ''' ones the program's own code opens and fills, so the tests can read their labels after the
    ''' program has acted.
    ''' </summary>
    Private Shared ReadOnly Forms As Global.Profile.Utility.My.MyProject.MyForms = Global.Profile.Utility.My.MyProject.Forms

    ''' <summary>Station 1 as a two-loop F4T at 127.0.0.1, on the program's own port, connected.</summary>
    Private Shared Function Station() As AxMBAXPLib.AxMbaxp
        ' The shared station 1 setup object is changed in place and the changes last beyond this
        ' test. Each test that calls Station first resets these fields to a two-loop station with
        ' zones 1 and 2 on loop setting 0; fields set elsewhere, such as SlotCkBx11, are not reset
        ' here.
        Dim Info = MainStartup.SetupInfo1
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 0 : Info.IPAddress = "127.0.0.1"
        Info.F4TConfig = "2" : Info.Loop1 = "YES" : Info.Loop2 = "YES" : Info.ZoneName1 = "Zone 1" : Info.ZoneName2 = "Zone 2"
        Info.ZoneButton1 = "YES" : Info.ZoneButton2 = "YES" : Info.ZoneLoopComboBox1 = 0 : Info.ZoneLoopComboBox2 = 0
        ' The panel is marked loaded before any polling or window code runs against it.
        MainStartup.ControlMain1.Isloaded = True
        ' The startup form's own link is used, not a new one, so requests that the program's
        ' polling sets up on it are the ones the tests later run by slot number.
        Dim Port = Forms.MainStartup.AxMbaxp1
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        ' The test stops here if nothing answers at the loopback address from the class fixture.
        Assert.True(Port.OpenConnection())
        Return Port
    End Function

    ''' <summary>Runs slot Handle once and waits for the answer.</summary>
    Private Shared Sub Poll(Port As AxMBAXPLib.AxMbaxp, Handle As Integer)
        ' One transaction is started for the slot. IsBusy is then checked up to 500 times, 10 ms
        ' apart, so the wait ends after about five seconds whether or not the slot has finished.
        ' The result check that follows decides the outcome, and 0 counts as success.
        Port.UpdateOnce(Handle)
        For i As Integer = 1 To 500
            If Not Port.IsBusy(Handle) Then Exit For
            System.Threading.Thread.Sleep(10)
        Next
        Assert.Equal(0, CInt(Port.GetResult(Handle)))
    End Sub

    ''' <summary>Writes floats (two registers each) from Address on, as the program writes one.</summary>
    Private Shared Sub WriteFloats(Port As AxMBAXPLib.AxMbaxp, Address As Integer, ParamArray Values() As Single)
        ' Slot 0 serves as a scratch request for all writes and read-backs here, which replaces
        ' whatever request slot 0 held before. The register count is two per float: for example,
        ' six values starting at 2736 cover 2736 to 2747, and the fourth value lands at 2742.
        Port.PresetMultipleRegisters(0, 1, Address, Values.Length * 2, MainStartup.UpdateRate0)
        For i As Integer = 0 To Values.Length - 1
            Port.Float(0, i) = Values(i)
        Next
        Poll(Port, 0)
    End Sub

    ''' <summary>
    ''' Writes one register through scratch slot 0 at device address 1 and waits for the answer, in
    ''' the same way as WriteFloats.
    ''' </summary>
    Private Shared Sub WriteRegister(Port As AxMBAXPLib.AxMbaxp, Address As Integer, Value As Short)
        Port.PresetSingleRegister(0, 1, Address, MainStartup.UpdateRate0)
        Port.Register(0, 0) = Value
        Poll(Port, 0)
    End Sub

    ''' <summary>The program's polling defines the slots; each one's answer goes to UpdateGUI as the link's ResultOk passes it.</summary>
    Private Shared Sub Show(Port As AxMBAXPLib.AxMbaxp, ParamArray Slots() As Integer)
        ' StartPolling must run first so the slot numbers point at the addresses the program
        ' chooses for this setup. Each listed slot is then polled once and handed to
        ' UpdateDisplays along with the windows under test. Nothing and 0 fill the places of
        ' windows these tests do not check.
        ReadAllParameters.StartPolling(Port, MainStartup.SetupInfo1, MainStartup.ControlMain1)
        For Each Handle As Integer In Slots
            Poll(Port, Handle)
            UpdateGUI.UpdateDisplays(Port, Handle, MainStartup.SetupInfo1, MainStartup.ControlMain1, Nothing, Forms.IAlarm1_1, Forms.IAlarm2_1, Forms.ILimit1, Nothing,
                                     Forms.Itune1, 0, Nothing, Nothing, Nothing, Forms.IVariables1, Forms.IAnalog1, Forms.IOpenLoop1, 0)
        Next
    End Sub

    ''' <summary>
    ''' Values written to the device's registers must appear, in the program's own formatting, on
    ''' the tuning, open-loop, analog and variables windows, and a later change must replace them.
    ''' </summary>
    <Fact>
    Public Sub TuneOpenLoopAnalogAndVariablesShowThePolledValuesAndFollowTheDevice()
        Dim Port = Station()
        ' With AnalogScale 2, the analog value 33.5 is expected to show with two decimals, as
        ' "33.50".
        MainStartup.SetupInfo1.SlotCkBx11 = True : MainStartup.SetupInfo1.AnalogScale = 2
        ' Started before any window code runs and stopped in Finally, so it does not outlive the
        ' test.
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' Loop 1's PID block: integral, derivative, dead band, heat band, -, cool band; autotune setpoint.
            WriteFloats(Port, 2736, 11, 12, 13, 14, 0, 15)
            WriteFloats(Port, 2752, 150)
            WriteRegister(Port, 2768, 61)        ' loop 1's open loop state: safe
            WriteFloats(Port, 27592, 33.5)       ' analog input 1 of slot 1
            WriteRegister(Port, 15938, 63)       ' variable 5 on, its analog value two registers on
            WriteFloats(Port, 15940, 4.5)
            ' Whole-number floats are expected without decimals: 11 shows as "11", while the
            ' variable's 4.5 keeps its decimal.
            Show(Port, 122, 142, 165, 200, 98)
            Assert.Equal({"11", "12", "13", "14", "15", "150"}, {Forms.Itune1.IntLbl1.Text, Forms.Itune1.DerLbl1.Text, Forms.Itune1.DeadBandLbl1.Text, Forms.Itune1.HeatPBLbl1.Text, Forms.Itune1.CoolPBLbl1.Text, Forms.Itune1.AutoTuneLbl1.Text})
            Assert.Equal("Safe", Forms.IOpenLoop1.OpenLoopStatusLbl1.Text)
            Assert.Equal("33.50", Forms.IAnalog1.AinValueLbl11.Text)
            Assert.Equal({"ON", "4.5"}, {Forms.IVariables1.VarBtn5.Text, Forms.IVariables1.AnalogLbl5.Text})

            ' A value changed on the device shows at the next poll.
            WriteFloats(Port, 2742, 44)
            ' 28 is the open-loop state this test expects to show as "Error", in contrast to the
            ' 61 written earlier.
            WriteRegister(Port, 2768, 28)
            ' Only the two slots that carry the changed values are polled again. Their labels must
            ' then change from "14" to "44" and from "Safe" to "Error".
            Show(Port, 122, 165)
            Assert.Equal("44", Forms.Itune1.HeatPBLbl1.Text)
            Assert.Equal("Error", Forms.IOpenLoop1.OpenLoopStatusLbl1.Text)
        Finally
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' The tuning window must enable each loop's heat and cool band buttons from the control action
    ''' at that loop's own address.
    ''' </summary>
    <Fact>
    Public Sub TuneEnablesEachPlainLoopsBandsFromItsControlAction()
        Dim Port = Station()
        Try
            ' Zone-named plain loops: their control action, not the cascade blocks' (4014, 4214).
            WriteRegister(Port, 2816, 62)        ' loop 1 off: neither band
            ' The same value is written to both cascade blocks, and it differs from the plain
            ' loops' values. The asserted enable states therefore show which address the window
            ' read.
            WriteRegister(Port, 4014, 13)
            WriteRegister(Port, 2976, 20)        ' loop 2 cool only
            WriteRegister(Port, 4214, 13)
            ' Shared panel flag that another test may have left set; it is cleared before the
            ' window reads from the device.
            MainStartup.ControlMain1.CommError = False
            ' A fresh panel named like station 1's opens the tuning window. Answering runs the
            ' click and collects any messages it raises.
            MainMenuTests.Answering(Sub() Call New Main1 With {.Name = "ControlMain1"}.TuningMenuItem.PerformClick())
            Assert.Equal({False, False}, {Forms.Itune1.HeatPBBtn1.Enabled, Forms.Itune1.CoolPBBtn1.Enabled})
            Assert.Equal({False, True}, {Forms.Itune1.HeatPBBtn2.Enabled, Forms.Itune1.CoolPBBtn2.Enabled})
            ' A plain loop on panel 2 behind cascade 1 still reads loop 2's control action.
            Forms.Itune1.Dispose()
            ' Config "7" together with Cascade1Used puts loop 2 on panel 2 behind cascade 1. Loop
            ' 2's control action is still 20, so the same enable states are expected.
            MainStartup.SetupInfo1.F4TConfig = "7" : MainStartup.ControlMain1.Cascade1Used = True
            MainMenuTests.Answering(Sub() Call New Main1 With {.Name = "ControlMain1"}.TuningMenuItem.PerformClick())
            Assert.Equal({False, True}, {Forms.Itune1.HeatPBBtn2.Enabled, Forms.Itune1.CoolPBBtn2.Enabled})
        Finally
            ' Restored so later tests using the shared panel start with no cascade in use.
            MainStartup.ControlMain1.Cascade1Used = False
            If Not Forms.Itune1.IsDisposed Then Forms.Itune1.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Loop 3's open-loop state must be read at the address spaced by one loop block, not at a
    ''' nearby register.
    ''' </summary>
    <Fact>
    Public Sub OpenLoopThreeShowsItsOwnStateAtTheLoopSpacing()
        Dim Port = Station()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' Loop 3's open loop state sits 160 registers past loop 2's (2928); 3038 is another register.
            WriteRegister(Port, 3088, 28)
            ' A decoy: if the window read 3038, its "Safe" value would appear in place of "Error".
            WriteRegister(Port, 3038, 61)
            Show(Port, 167)
            Assert.Equal("Error", Forms.IOpenLoop1.OpenLoopStatusLbl3.Text)
        Finally
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Limit status on a PM station must follow the device while the limit window is open.
    ''' </summary>
    <Fact>
    Public Sub PMLimitWindowStatusFollowsTheDeviceWhileOpen()
        Dim Port = Station()
        Dim Panel = MainStartup.ControlMain1
        ' The station is set up for the PM path with its limit button in use, which PMReadAll and
        ' the limit menu then read.
        MainStartup.SetupInfo1.F4ChannelNumber = 10 : MainStartup.SetupInfo1.LimitButton1 = "YES"
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        ' The station grid is given a row before the PM read runs, in case an earlier test left it
        ' empty.
        If Grid.Rows.Count = 0 Then Grid.Rows.Add()
        WriteRegister(Port, 901, 30)         ' the PM's units (°F), read as its polling is set up
        ' Sets up the PM's polling. Among other things this fills the panel's LimitStatusAddr,
        ' which the loop below writes to.
        PMReadAll.Parameters(Port, MainStartup.SetupInfo1, Panel)
        Panel.LimitMenuItem.Enabled = True
        Panel.LimitMenuItem.PerformClick()
        Try
            ' Each state written on the device reaches the open window at the next poll of its slot,
            ' handed on as port 1's ResultOk hands it (MainStartup.AxMbaxp1_ResultOk).
            For Each State In {New With {.Word = 51S, .Shown = "High Limit"}, New With {.Word = 61S, .Shown = "Safe"}}
                ' Each word goes to the address the panel holds after PMReadAll. The pairs show 51
                ' as "High Limit" and 61 as "Safe".
                WriteRegister(Port, Panel.LimitStatusAddr, State.Word)
                Poll(Port, 16)
                ' A ResultOk event for slot 16 is passed to CommOK.Values by hand, so the answer
                ' reaches the window along the same path the program's handler takes.
                CommOK.Values(Port, MainStartup.ComError1, MainStartup.LastSerialComs1, MainStartup.ComPortArray1, MainStartup.SerialComsFinished1, New AxMBAXPLib._DMbaxpEvents_ResultOkEvent(16), MainStartup.ProfileTime1, MainStartup.Ehandle1)
                Assert.Equal(State.Shown, Forms.ILimit1.LimitStatusLbl1.Text)
            Next
        Finally
            Forms.ILimit1.Close()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' When a communication error is already flagged, reading a PM's units must still wait for the
    ''' device's answer instead of taking what slot 0 last held.
    ''' </summary>
    <Fact>
    Public Sub PMUnitsAreWaitedForAfterAnEarlierCommunicationError()
        Dim Port = Station()
        Dim Panel = MainStartup.ControlMain1
        MainStartup.SetupInfo1.F4ChannelNumber = 10
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        If Grid.Rows.Count = 0 Then Grid.Rows.Add()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            WriteRegister(Port, 901, 15)         ' the PM's units (°C)
            ' Puts the °F value into slot 0's local buffer only. If the read took the buffer
            ' without waiting for the new answer, Units0 would come out as 30 instead of 15.
            Port.Register(0, 0) = 30             ' slot 0 still holds an earlier answer
            Panel.CommError = True               ' left set by an earlier failure
            PMReadAll.Parameters(Port, MainStartup.SetupInfo1, Panel)
            Assert.Equal("15", CStr(Panel.Units0))
        Finally
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Saving a PM setup with zone 2 turned off hides zone 2's chart trace. Saving it again with
    ''' zone 2 on must show the trace again.
    ''' </summary>
    <Fact>
    Public Sub PMZone2TraceComesBackWhenZone2IsUsedAgain()
        Dim Port = Station()
        Dim Info = MainStartup.SetupInfo1
        ' A new panel so that its chart starts with default series states and not with those left
        ' by earlier tests.
        Dim Panel As New Main1 With {.Name = "ControlMain1"}
        Info.F4ChannelNumber = 10 : Info.PenCkBx2 = True
        WriteRegister(Port, 2970, 30)        ' the PM's units (°F), read as the setup is saved
        Try
            ' Saved with zone 2 off, then again with zone 2 on as a PID loop.
            Info.ZoneButton2 = "NO"
            ' First save, with zone 2 off: its series must be disabled.
            PMSetupExit.SaveAdresses(Port, Panel, Info, Forms.IControl1, Forms.IAlarm1_1, Forms.IDataLogSetup1, Forms.ISetupGraph1, Forms.IProfileEditor1, Forms.Itune1, 0)
            Assert.False(Panel.Chart1.Series("Zone 2").Enabled)
            Info.ZoneButton2 = "YES" : Info.ZoneLoopComboBox2 = 0
            ' Second save on the same panel, with zone 2 back on as a PID loop: the series must be
            ' enabled again.
            PMSetupExit.SaveAdresses(Port, Panel, Info, Forms.IControl1, Forms.IAlarm1_1, Forms.IDataLogSetup1, Forms.ISetupGraph1, Forms.IProfileEditor1, Forms.Itune1, 0)
            Assert.True(Panel.Chart1.Series("Zone 2").Enabled)
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' An F4T alarm marked in use must open with its stored name, its state and its two setpoints,
    ''' and a second alarm left unused must stay hidden.
    ''' </summary>
    <Fact>
    Public Sub F4TAlarmsInUseOpenWithTheirNamesStatesAndSetpoints()
        Dim Port = Station()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' Alarm 5 in use, named "Overtemp", high 150 and low 30, in high process state; alarm 6 off (62).
            WriteRegister(Port, 1730, 0)
            ' Alarm 6's register sits 100 after alarm 5's at 1730; 62 marks it off, so it must
            ' read as "Not Used".
            WriteRegister(Port, 1830, 62)
            ' Name blocks are 20 registers apart: 52620 + 4 × 20 = 52700 is the fifth block, for
            ' alarm 5. Nine registers hold eight characters and a terminating 0.
            Port.PresetMultipleRegisters(0, 1, 52620 + 4 * 20, 9, MainStartup.UpdateRate0)
            For i As Integer = 0 To 7
                ' One character per register, using each character's UTF-16 code.
                Port.Register(0, i) = AscW("Overtemp"(i))
            Next
            Port.Register(0, 8) = 0
            Poll(Port, 0)
            ' High setpoint at 1734 and low at 1736, two registers apart because each is a float.
            WriteFloats(Port, 1734, 150, 30)
            WriteRegister(Port, 1756, 7)

            ' Reads the in-use states and names from the device into the shared setup and the
            ' panel's alarm labels.
            AlarmNames.ReadAll(Port, MainStartup.SetupInfo1, MainStartup.ControlMain1)
            Assert.Equal({"Used", "Not Used"}, {CStr(MainStartup.SetupInfo1.AlarmButton5), CStr(MainStartup.SetupInfo1.AlarmButton6)})
            Assert.Equal("Overtemp", MainStartup.ControlMain1.AlarmLbl5.Text)

            Dim Panel As New Main1 With {.Name = "ControlMain1"}
            ' Menu visibility is taken from the setup just read, so the menu for alarms 5 to 8
            ' must be available because alarm 5 is in use.
            Display.Menus(MainStartup.SetupInfo1, Panel)
            Assert.True(Panel.Alarms58MenuItem.Available)
            Panel.Alarms58MenuItem.Enabled = True
            Panel.Alarms58MenuItem.PerformClick()
            Assert.True(Forms.IAlarm2_1.GroupBox5.Visible)
            Assert.False(Forms.IAlarm2_1.GroupBox6.Visible)
            Assert.Equal("Overtemp", Forms.IAlarm2_1.GroupBox5.Text)
            ' Slots 46 and 52 are the polled reads whose answers carry alarm 5's setpoints and
            ' state. Setpoints are expected with one decimal, for example 150 shown as "150.0".
            Show(Port, 46, 52)
            Assert.Equal({"150.0", "30.0"}, {Forms.IAlarm2_1.HighAlarmLabel5.Text, Forms.IAlarm2_1.LowAlarmLabel5.Text})
            Assert.Equal("High Process", Forms.IAlarm2_1.AlarmStatus5.Text)
            ' The same state must also reach the main panel's own alarm 5 label, not only the
            ' alarm window.
            Assert.Equal("High Process", MainStartup.ControlMain1.AlarmStatus5.Text)
            ' Return must hide the window; it is not disposed, so its default instance stays
            ' usable by later tests.
            Forms.IAlarm2_1.ReturnBtn.PerformClick()
            Assert.False(Forms.IAlarm2_1.Visible)
        Finally
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Reading PID sets must take loop 2's values from loop 2's own block, and Return must close
    ''' the window without raising messages.
    ''' </summary>
    <Fact>
    Public Sub PidSetsReadLoop2AtItsOwnBlockAndReturnCloses()
        Dim Port = Station()
        Dim Sets = Forms.IPidSets1
        Try
            ' Heat band of loop 2's main set: the fourth float of its Int1Addr block, 160 registers on.
            WriteFloats(Port, MainStartup.ControlMain1.Int1Addr + 160 + 6, 24)
            ' Loop 1's heat band at offset 6 of its block. A different value from loop 2's 24
            ' shows which block fed each array.
            WriteFloats(Port, MainStartup.ControlMain1.Int1Addr + 6, 14)
            Dim Messages = MainMenuTests.Answering(Sub() Call New Main1 With {.Name = "ControlMain1"}.PIDSetsMenuItem.PerformClick())
            Assert.Equal(14.0, MainStartup.ControlMain1.F4TPidSets1(0))
            Assert.Equal(24.0, MainStartup.ControlMain1.F4TPidSets2(0))
            ' The hidden legacy-F4 boxes are empty; they do not stop the close.
            Messages = MainMenuTests.Answering(Sub() Sets.ReturnBtn.PerformClick())
            ' Not a single message was raised while closing.
            Assert.Empty(Messages)
            Assert.False(Sets.Visible)
        Finally
            If Not Sets.IsDisposed Then Sets.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' With only loop 1 in use, the open-loop window must close without a number-format message
    ''' about loop 2's unused boxes.
    ''' </summary>
    <Fact>
    Public Sub OpenLoopWithOneLoopInUseClosesWithoutNumberFormatMessages()
        Dim Port = Station()
        ' Config "1" with loop 2 turned off leaves loop 2's boxes on the open-loop window unused.
        MainStartup.SetupInfo1.F4TConfig = "1" : MainStartup.SetupInfo1.Loop2 = "NO"
        Try
            ' Loop 1's open-loop time register; the window is expected to show the value "30" in
            ' loop 1's time box.
            WriteRegister(Port, 2764, 30)
            Dim Messages = MainMenuTests.Answering(Sub() Call New Main1 With {.Name = "ControlMain1"}.OpenLoopDetectAlarmsMenuItem.PerformClick())
            Assert.Equal("30", Forms.IOpenLoop1.LoopTimeTxBx1.Text)
            Messages = MainMenuTests.Answering(Sub() Forms.IOpenLoop1.ReturnBtn.PerformClick())
            Assert.DoesNotContain("Incorrect Number format!", Messages)
            Assert.False(Forms.IOpenLoop1.Visible)
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' A software high alarm label must show while the zone's value is above its limit and hide
    ''' again once the value is back in range.
    ''' </summary>
    <Fact>
    Public Sub SoftwareAlarmLabelShowsWhileTheZoneIsPastItsLimit()
        Dim Info = MainStartup.SetupInfo1
        Dim Panel = MainStartup.ControlMain1
        Dim Port = Station()
        Info.F4TConfig = "1" : Info.AlarmHighCkBx1 = True : Info.AlarmHigh1 = "100" : Info.AlarmLow1 = "0" : Info.PenCkBx1 = False : Info.ProfileUsed = True
        ' The panel's private timer handler, found through reflection, so each check runs at a
        ' moment the test chooses instead of on a timer.
        Dim Tick = GetType(Main1).GetMethod("SafeAlarmTimerTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' The station as added (Add New F4T Online), then as its panel loads: zone 1 is in use.
        SetupExit2.SaveAdresses(Info, Panel, Forms.IControl1, Forms.IAlarm1_1, Forms.IAlarm2_1, Forms.ISetupGraph1, Forms.Itune1, Forms.IDataLogSetup1, Forms.ISoftAlarms1, Port, Forms.IProfileEditor1, Forms.IProfile1_1, Forms.IVariables1)
        ' Run after SetupExit2, in that order: the first call stands for the station being added,
        ' this one for its panel loading. Zone 1 then counts as in use.
        SetupEditExit.SaveAdresses(Info, Panel, Forms.IControl1, Forms.IAlarm1_1, Forms.IAlarm2_1, Forms.ISetupGraph1, Forms.Itune1, Forms.IDataLogSetup1, Forms.ISoftAlarms1, Port, Forms.IProfileEditor1, Forms.IProfile1_1, Forms.IVariables1)
        Panel.SoftwareAlarmsMenuItem.Enabled = True
        Panel.SoftwareAlarmsMenuItem.PerformClick()
        Try
            ' The group for zone 1 is visible and its alarm label is hidden before any value has
            ' been pushed.
            Assert.True(Forms.ISoftAlarms1.AlarmGrpBx1.Visible)
            Assert.False(Forms.ISoftAlarms1.HighAlmLbl1.Visible)
            Panel.ZonePV1 = "150"
            ' 150 is above the high limit of 100, so one tick must show the label.
            Tick.Invoke(Panel, Nothing)
            Assert.True(Forms.ISoftAlarms1.HighAlmLbl1.Visible)
            Panel.ZonePV1 = "50"
            ' 50 lies within 0 to 100, so one tick must hide the label again.
            Tick.Invoke(Panel, Nothing)
            Assert.False(Forms.ISoftAlarms1.HighAlmLbl1.Visible)
        Finally
            Forms.ISoftAlarms1.Close()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Entering only a minus sign as an alarm setpoint must leave the controller's value untouched.
    ''' </summary>
    <Fact>
    Public Sub AlarmSetpointEntryThatIsNoNumberWritesNothing()
        Dim Port = Station()
        Dim Alarms = Forms.IAlarm1_1
        MainStartup.SetupInfo1.AlarmUsed1 = True
        ' The keypad comes back with a lone minus sign, entered with Enter.
        Dim Keys As New Timer With {.Interval = 100}
        ' ToArray copies the list of open forms before pressing Enter. Enter may close the keypad,
        ' and changing the OpenForms collection during enumeration would throw.
        AddHandler Keys.Tick, Sub()
                                  For Each Pad As Keyboard1 In Application.OpenForms.OfType(Of Keyboard1)().ToArray()
                                      Pad.Display1.Text = "-"
                                      Pad.EnterBtn.PerformClick()
                                  Next
                              End Sub
        Try
            ' The float that this test reads back after pressing the low alarm button.
            WriteFloats(Port, 1336, 30)
            Alarms.Text = "Alarm 1"
            Alarms.Show()
            ' Started before the click so that the keypad is answered while the click is still
            ' running.
            Keys.Start()
            Alarms.LowAlarm1.PerformClick()
            ' The value is read back from the device, not from the window, through scratch slot 0.
            Port.ReadHoldingRegisters(0, 1, 1336, 2, MainStartup.UpdateRate0)
            Poll(Port, 0)
            Assert.Equal(30.0F, Port.Float(0, 0))
        Finally
            Keys.Stop()
            Alarms.Close()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>Presses Keys, then Enter, on the next keypad the program opens.</summary>
    Private Shared Sub AnswerKeypad(Keys As String)
        ' Ticks every 200 ms until a visible keypad exists. The timer stops itself before pressing
        ' anything, so the keys are sent only once. Each character must match a button's text
        ' exactly; otherwise First throws inside the tick.
        Dim Answer As New Timer With {.Interval = 200}
        AddHandler Answer.Tick, Sub()
                                    Dim Pad = Application.OpenForms.OfType(Of Keyboard1)().FirstOrDefault()
                                    If Pad Is Nothing OrElse Not Pad.Visible Then Return
                                    Answer.Stop()
                                    For Each Key As Char In Keys
                                        CType(Pad.Controls.OfType(Of Button)().First(Function(b) b.Text = Key.ToString), Button).PerformClick()
                                    Next
                                    Pad.EnterBtn.PerformClick()
                                End Sub
        Answer.Start()
    End Sub

    ''' <summary>
    ''' A static setpoint entry of only a decimal point writes nothing. A real number such as 72.5
    ''' must then show in the window's setpoint label.
    ''' </summary>
    <Fact>
    Public Sub StaticSetpointEntryWithoutANumberLeavesTheControllersSetpoint()
        Dim Port = Station()
        Dim Address As Integer = MainStartup.ControlMain1.SetPoint1Addr
        WriteFloats(Port, Address, 150)
        Dim Window As New Control1 With {.Text = "Static Setpoint 1"}
        Window.Cmode1Label.Text = "Auto"
        ' The private click handler is invoked directly through reflection, without showing the
        ' window.
        Dim Click = GetType(Control1).GetMethod("SPBtn1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            ' Only the point key: no number was entered, so nothing is written.
            AnswerKeypad(".")
            ' Sender is Nothing; the handler sees only the keypad's answer and the window's state.
            Click.Invoke(Window, {Nothing, EventArgs.Empty})
            Port.ReadHoldingRegisters(0, 1, Address, 2, MainStartup.UpdateRate0)
            Poll(Port, 0)
            ' The device still holds 150, so the lone point wrote nothing.
            Assert.Equal(150.0F, Port.Float(0, 0))
            ' A real entry on the same window; the label must begin with "72.5", whatever
            ' formatting follows.
            AnswerKeypad("72.5")
            Click.Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.StartsWith("72.5", Window.ClosedLoopSP1.Text)
        Finally
            Window.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>Station 1's Tuning window, loaded, and a click on its Setpoint 2 button.</summary>
    Private Shared Function TuneWindow() As Tune
        Dim Window As New Tune With {.Text = "Tuning 1"}
        ' The private load flag is set through reflection so the handlers treat the window as
        ' loaded without it being shown.
        GetType(Tune).GetField("IsLoaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Window, True)
        Return Window
    End Function

    ''' <summary>
    ''' Invokes the private Setpoint 2 handler through reflection, with no sender and empty event
    ''' arguments.
    ''' </summary>
    Private Shared Sub ClickSetpoint2(Window As Tune)
        GetType(Tune).GetMethod("SetpointBtn2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' A lone minus sign entered as Tuning setpoint 2 must leave the controller's setpoint
    ''' unchanged.
    ''' </summary>
    <Fact>
    Public Sub TuneSetpointEntryWithoutANumberLeavesTheControllersSetpoint()
        Dim Port = Station()
        Dim Address As Integer = MainStartup.ControlMain1.SetPoint2Addr
        WriteFloats(Port, Address, 150)
        Dim Window = TuneWindow()
        Try
            ' Only the minus key: no number was entered, so nothing is written.
            AnswerKeypad("-")
            ' The keypad timer was started just above, so the lone minus is already waiting when
            ' the handler opens its keypad.
            ClickSetpoint2(Window)
            Port.ReadHoldingRegisters(0, 1, Address, 2, MainStartup.UpdateRate0)
            Poll(Port, 0)
            ' 150 was written before the click, so any write from the entry would have replaced
            ' it.
            Assert.Equal(150.0F, Port.Float(0, 0))
        Finally
            Window.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' An error flag left from an earlier step must not stop the next setpoint write from being
    ''' waited for and shown.
    ''' </summary>
    <Fact>
    Public Sub TuneSetpointAfterAnEarlierTimeoutShowsTheValueTheControllerTook()
        Dim Port = Station()
        Dim Window = TuneWindow()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' An earlier step timed out: the next write is still waited for and shown, not called failed.
            MainStartup.ControlMain1.CommError = True
            AnswerKeypad("72.5")
            ClickSetpoint2(Window)
            Assert.StartsWith("72.5", Window.SetpointLbl2.Text)
        Finally
            Closer.Stop()
            Window.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' A setpoint 1 change made from the main panel must be recorded in the audit trail with the
    ''' value the controller took.
    ''' </summary>
    <Fact>
    Public Sub PanelSetpointOneIsAuditedWithTheValueTheControllerTook()
        Dim Port = Station()
        Dim Panel = MainStartup.ControlMain1
        ' Auditing is on and comment entry is off, so the change is logged without a further
        ' prompt to answer.
        MainStartup.Menus.AuditEnableCkBx = True
        MainStartup.Menus.AuditCommentCkBx = False
        WriteFloats(Port, Panel.SetPoint1Addr, 150)
        Panel.SP1Value.Text = "150.0"
        Forms.IControl1.Cmode1Label.Text = "Auto"
        Dim Audit As DataGridView = Forms.AuditTrail.AuditGridView
        ' The count before the click, so that only rows added by this change are searched below.
        Dim Rows As Integer = Audit.Rows.Count
        Try
            AnswerKeypad("81.5")
            GetType(Main1).GetMethod("SPBtn1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Panel, {Nothing, EventArgs.Empty})
            ' The newest new row whose column 3 reads "Changed Setpoint 1". Last throws if no such
            ' row was added, which fails the test. Column 5 holds the value recorded.
            Dim Row = Audit.Rows.Cast(Of DataGridViewRow).Skip(Rows).Last(Function(r) "Changed Setpoint 1".Equals(r.Cells(3).Value))
            Assert.StartsWith("81.5", CStr(Row.Cells(5).Value))
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' In manual mode, the number entered on loop 2's button is power: it goes to the power label
    ''' with a percent sign, and the setpoint label is left alone.
    ''' </summary>
    <Fact>
    Public Sub StaticSetpointManualPowerShowsInThePowerLabel()
        Dim Port = Station()
        Dim Window As New Control1 With {.Text = "Static Setpoint 1"}
        ' Manual mode on loop 2 selects the power branch of the handler.
        Window.Cmode2Label.Text = "Manual"
        Window.ClosedLoopSP2.Text = "150.0"
        Try
            AnswerKeypad("40")
            GetType(Control1).GetMethod("SPBtn2_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            ' The entered 40 is expected with one decimal and a percent sign, as "40.0 %".
            Assert.Equal("40.0 %", Window.PowerSP2.Text)
            Assert.Equal("150.0", Window.ClosedLoopSP2.Text)
        Finally
            Window.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>Clicks Tuning 1's Handler, its form loaded, answers the keypad with Keys, and returns the float at Address then.</summary>
    Private Shared Function TuneEntry(Port As AxMBAXPLib.AxMbaxp, Handler As String, Keys As String, Address As Integer) As Single
        ' Uses the default Tuning instance, marks it loaded, answers the keypad and runs the named
        ' handler. It then disposes the window and reads two registers back through slot 0 as one
        ' float.
        Dim Window = Forms.Itune1
        Window.Text = "Tuning 1"
        GetType(Tune).GetField("IsLoaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Window, True)
        AnswerKeypad(Keys)
        GetType(Tune).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
        Window.Dispose()
        Port.ReadHoldingRegisters(0, 1, Address, 2, MainStartup.UpdateRate0)
        Poll(Port, 0)
        Return Port.Float(0, 0)
    End Function

    ''' <summary>
    ''' A lone decimal point entered for loop 1's heat band must leave the controller's band
    ''' unchanged.
    ''' </summary>
    <Fact>
    Public Sub TuneBandEntryWithoutANumberLeavesTheControllersBand()
        Dim Port = Station()
        Try
            WriteFloats(Port, 2742, 14)          ' loop 1's heat band
            ' The read-back must still be 14, the value written before the entry.
            Assert.Equal(14.0F, TuneEntry(Port, "HeatPBBtn1_Click", ".", 2742))
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' On an older F4 channel where cool band 1 has no address, an entry must not be sent through
    ''' slot 0's leftover request.
    ''' </summary>
    <Fact>
    Public Sub TuneBandOnAnOldF4ChannelWritesNoOtherRegister()
        Dim Port = Station()
        ' Channel 1 is the old F4 channel on which, per the test above, cool band 1 has no
        ' address.
        MainStartup.SetupInfo1.F4ChannelNumber = 1
        Try
            ' Request 0 was last set up for loop 2's heat band; cool band 1 has no address on channel 1.
            WriteFloats(Port, 2902, 30)
            ' 2902 is loop 1's heat band at 2742 plus 160, and slot 0 was last set up for it by
            ' the write just above. If the handler sent slot 0 as it stood, 5 would land there
            ' instead of 30 remaining.
            Assert.Equal(30.0F, TuneEntry(Port, "CoolPBBtn1_Click", "5", 2902))
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Zone 6 on loop selection 3 must read its temperature from 3300, the address that selection
    ''' gives zones 1 to 5.
    ''' </summary>
    <Fact>
    Public Sub ZoneSixOnLoopSelectionThreeReadsRegister3300()
        Dim Info = MainStartup.SetupInfo1
        Dim Panel = MainStartup.ControlMain1
        Dim Port = Station()
        ' Zone 6 turned on with loop selection 3; it is turned off again in Finally because the
        ' setup is shared.
        Info.ZoneButton6 = "YES" : Info.ZoneLoopComboBox6 = 3
        Try
            ' Saving the setup is what computes the panel's zone temperature addresses, including
            ' ZoneTempAddr6.
            SetupExit2.SaveAdresses(Info, Panel, Forms.IControl1, Forms.IAlarm1_1, Forms.IAlarm2_1, Forms.ISetupGraph1, Forms.Itune1, Forms.IDataLogSetup1, Forms.ISoftAlarms1, Port, Forms.IProfileEditor1, Forms.IProfile1_1, Forms.IVariables1)
            ' Zones 1-5 read 3300 for selection 3; 2980 is loop 2's register.
            Assert.Equal(3300, Panel.ZoneTempAddr6)
        Finally
            ' Restored because the shared setup would otherwise leave zone 6 in use for later
            ' tests.
            Info.ZoneButton6 = "NO"
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>Waits up to two seconds for slot Handle's float to show Value.</summary>
    Private Shared Function Reaches(Port As AxMBAXPLib.AxMbaxp, Handle As Integer, Value As Single) As Boolean
        ' Reads only the local buffer and never starts a poll, so it depends on the link's own
        ' polling. Forty checks 50 ms apart give about two seconds. The exact equality works
        ' because the value written and the value compared are the same Single.
        For i As Integer = 1 To 40
            If Port.Float(Handle, 0) = Value Then Return True
            System.Threading.Thread.Sleep(50)
        Next
        Return False
    End Function

    ''' <summary>
    ''' While a profile is being read, an F4T loop's polled setpoint must stop updating, and it must
    ''' update again once communications are re-enabled.
    ''' </summary>
    <Fact>
    Public Sub ProfileReadPauseStopsAnF4TLoopReadUntilResumed()
        Dim Info = MainStartup.SetupInfo1
        Dim Port = Station()
        ' Its own link polls, so the shared one's polling is left as it was.
        Dim Poller As New AxMBAXPLib.AxMbaxp With {.IPAddr1 = 127, .IPAddr2 = 0, .IPAddr3 = 0, .IPAddr4 = 1}
        ' The update rate is saved, then set to 100 so that the separate link polls often enough
        ' for the two-second waits; it is restored in Finally.
        Dim Rate = MainStartup.UpdateRate1
        MainStartup.UpdateRate1 = 100
        Try
            Assert.True(Poller.OpenConnection())
            ' Polling is started on the separate link, so the shared link's slots stay as they
            ' were.
            ReadAllParameters.StartPolling(Poller, Info, MainStartup.ControlMain1)
            ' Loop 1's setpoint, which the program polls on slot 25 of this link.
            WriteFloats(Port, 2782, 21)
            Assert.True(Reaches(Poller, 25, 21))
            ' Loop 1's setpoint read (slot 25) stops while a profile is read and comes back after.
            Disable.Communications(Info, MainStartup.ControlMain1, Poller)
            ' Gives any read already in progress time to finish before the new value is written.
            System.Threading.Thread.Sleep(300)
            WriteFloats(Port, 2782, 22)
            ' The value stays at 21 for the full two seconds because polling is held.
            Assert.False(Reaches(Poller, 25, 22))
            ' Re-enables the polled addresses on the same link, after which 22 must arrive.
            EnableComs.Address(Poller, Info)
            Assert.True(Reaches(Poller, 25, 22))
        Finally
            MainStartup.UpdateRate1 = Rate
            Poller.CloseConnection() : Poller.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' With loop 1 as a cascade and loops 2 to 4 as control loops, the edit setup window must put
    ''' loop 3's and loop 4's names in their own boxes.
    ''' </summary>
    <Fact>
    Public Sub EditSetupNamesLoopFourInItsOwnBox()
        Dim Port = Station()
        Dim Grid = Forms.MainStartup.DataGridView1
        ' The grid is reset to a single row with a current cell, because the setup window is
        ' opened for whichever station row is current.
        Grid.Rows.Clear() : Grid.Rows.Add() : Grid.CurrentCell = Grid.Rows(0).Cells(0)
        ' Loop 1 cascade, loops 2-4 control: boxes 3 and 4 name loops 3 and 4 (ZoneName4, ZoneName5).
        Dim Info As New SetupInfo With {.LoopType1 = "Cascade", .LoopType2 = "Control", .LoopType3 = "Control", .LoopType4 = "Control",
                                        .ZoneName4 = "Three", .ZoneName5 = "Four", .InputScale = 0, .AnalogScale = 0}
        ' The setup below uses one zone name slot per control loop after the cascade's two:
        ' ZoneName4 holds loop 3's name and ZoneName5 holds loop 4's.
        Try
            ' Shown through Answering so that any message raised on load is collected instead of
            ' blocking.
            MainMenuTests.Answering(Sub() Forms.ISetupEdit1.Show())
            ' Fills the window's boxes from the setup, the same way opening the window does.
            SetupEditInit.SetupInit(Info, Forms.ISetupEdit1)
            Assert.Equal("Three", Forms.ISetupEdit1.CntrlTxBx3.Text)
            Assert.Equal("Four", Forms.ISetupEdit1.CntrlTxBx4.Text)
        Finally
            Forms.ISetupEdit1.Close()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Opening and then saving the edit setup window without changes must keep every stored zone
    ''' name for both cascade layouts.
    ''' </summary>
    <Fact>
    Public Sub EditSetupOpenAndSaveKeepsTheLoopNamesBehindACascade()
        Dim Port = Station()
        Dim Grid = Forms.MainStartup.DataGridView1
        Grid.Rows.Clear() : Grid.Rows.Add() : Grid.CurrentCell = Grid.Rows(0).Cells(0)
        ' Stored as the station add stores them: config 9 (loop 1 cascade, loops 2-4 control) in ZoneName1-5,
        ' config C (loops 1 and 2 cascade, loops 3-4 control) in ZoneName1-6.
        Dim ConfigNine As New SetupInfo With {.F4TConfig = "9", .LoopType1 = "Cascade", .LoopType2 = "Control", .LoopType3 = "Control", .LoopType4 = "Control",
                                        .ZoneName1 = "Outer", .ZoneName2 = "Inner", .CASInnerName1 = "Inner", .ZoneName3 = "Two", .ZoneName4 = "Three", .ZoneName5 = "Four",
                                        .InputScale = 0, .AnalogScale = 0}
        ' Config C has two cascades, so one more name slot is used than in config 9, reaching
        ' ZoneName6.
        Dim ConfigC As New SetupInfo With {.F4TConfig = "C", .LoopType1 = "Cascade", .LoopType2 = "Cascade", .LoopType3 = "Control", .LoopType4 = "Control",
                                           .ZoneName1 = "Outer", .ZoneName2 = "Inner", .CASInnerName1 = "Inner", .ZoneName3 = "Two", .ZoneName4 = "Inner 2", .CASInnerName2 = "Inner 2",
                                           .ZoneName5 = "Loop 3", .ZoneName6 = "Loop 4", .InputScale = 0, .AnalogScale = 0}
        Try
            MainMenuTests.Answering(Sub() Forms.ISetupEdit1.Show())
            For Each Info In {ConfigNine, ConfigC}
                ' Open the window on the stored setup (as Setup_Load does), then save it unchanged (as Save & Exit does).
                SetupEditInit.SetupInit(Info, Forms.ISetupEdit1)
                ' Every loop button is marked in use before saving, so the save handles all four
                ' loops' names.
                Forms.ISetupEdit1.LPBtn1.Text = "YES" : Forms.ISetupEdit1.LPBtn2.Text = "YES" : Forms.ISetupEdit1.LPBtn3.Text = "YES" : Forms.ISetupEdit1.LPBtn4.Text = "YES"
                ' Saves back into the same setup object, so the assertions below read what the
                ' save wrote.
                SetupEditExit.Init(Info, MainStartup.ControlMain1, Forms.ISetupEdit1)
            Next
            Assert.Equal({"Outer", "Inner", "Two", "Three", "Four"}, {ConfigNine.ZoneName1, ConfigNine.ZoneName2, ConfigNine.ZoneName3, ConfigNine.ZoneName4, ConfigNine.ZoneName5})
            Assert.Equal({"Outer", "Inner", "Two", "Inner 2", "Loop 3", "Loop 4"}, {ConfigC.ZoneName1, ConfigC.ZoneName2, ConfigC.ZoneName3, ConfigC.ZoneName4, ConfigC.ZoneName5, ConfigC.ZoneName6})
        Finally
            ' Shared panel flags are cleared so later tests start with no cascade in use.
            MainStartup.ControlMain1.Cascade1Used = False : MainStartup.ControlMain1.Cascade2Used = False
            Forms.ISetupEdit1.Close()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>Zone 3 on loop setting 0 gives channel 2 its units and input and leaves channel 1's.</summary>
    <Fact>
    Public Sub ScanForLoop2PutsZone3OnChannel2()
        ' Zone 2 is off and zone 3 is on loop setting 0. Loop2 is expected to return 3, zone 3's
        ' number.
        Dim Info As New SetupInfo With {.F4ChannelNumber = 2, .ZoneButton2 = "NO", .ZoneButton3 = "YES", .ZoneLoopComboBox3 = 0, .Unit3 = "F", .ZoneName3 = "Zone 3"}
        Dim Main As New Main1 With {.ProfileUnits1 = "C", .CascadePriInput1 = "Zone 1"}
        Assert.Equal(3, ScanFor.Loop2(Info, Main))
        ' Channel 1's units and input keep their starting values, while channel 2 takes zone 3's
        ' "F" and "Zone 3".
        Assert.Equal({"C", "Zone 1", "F", "Zone 3"}, {Main.ProfileUnits1, Main.CascadePriInput1, Main.ProfileUnits2, Main.CascadePriInput2})
    End Sub

    ''' <summary>Clicks Tuning 1's autotune Handler while its Button reads Start Autotune; returns the value then at Address and the last audit entry.</summary>
    Private Shared Function ClickAutotuneStart(Port As AxMBAXPLib.AxMbaxp, Handler As String, Button As Func(Of Tune, Button), Address As Integer) As String
        ' The button text is set first so that the handler takes its start branch. One register is
        ' then read back at Address, and the result is joined with the audit action of the last
        ' row, for example "106 Start Autotune 1".
        Dim Window = TuneWindow()
        Button(Window).Text = "Start Autotune"
        GetType(Tune).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
        Window.Dispose()
        Port.ReadHoldingRegisters(0, 1, Address, 1, MainStartup.UpdateRate0)
        Poll(Port, 0)
        Dim Audit As DataGridView = Forms.AuditTrail.AuditGridView
        Return Port.Register(0, 0) & " " & CStr(Audit.Rows(Audit.Rows.Count - 1).Cells(3).Value)
    End Function

    ''' <summary>
    ''' Starting autotune on each of the four loops must send 106 to that loop's register and record
    ''' the start in the audit trail.
    ''' </summary>
    <Fact>
    Public Sub TuneAutotuneStartIsAuditedAsAStart()
        Dim Port = Station()
        MainStartup.Menus.AuditEnableCkBx = True
        MainStartup.Menus.AuditCommentCkBx = False
        Try
            ' 106 (Yes) starts autotune; the audit names what was sent.
            Assert.Equal("106 Start Autotune 1", ClickAutotuneStart(Port, "StartBtn1_Click_1", Function(w) w.StartBtn1, 2754))
            ' The autotune registers are 160 apart, one loop block each: 2754, 2914, 3074, 3234.
            Assert.Equal("106 Start Autotune 2", ClickAutotuneStart(Port, "StartBtn2_Click", Function(w) w.StartBtn2, 2914))
            Assert.Equal("106 Start Autotune 3", ClickAutotuneStart(Port, "StartBtn3_Click", Function(w) w.StartBtn3, 3074))
            Assert.Equal("106 Start Autotune 4", ClickAutotuneStart(Port, "StartBtn4_Click", Function(w) w.StartBtn4, 3234))
        Finally
            Port.CloseConnection()
        End Try
    End Sub

    <Fact>
    Public Sub VariablesAnalogEntryWithoutANumberLeavesTheControllersValue()
        ' Variable 5's analog value is written before the window loads, so the read-back below has
        ' a known value to compare against.
        Dim Port = Station()
        WriteFloats(Port, 15940, 4.5)           ' variable 5's analog value
        Dim Window As New Variables With {.Text = "Variables 1"}
        Try
            ' The private load handler is invoked through reflection to set the window up without
            ' showing it.
            GetType(Variables).GetMethod("Variables_Load", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Window.AnalogLbl5.Text = "4.5"
            ' Only the minus key: no number was entered, so nothing is written or shown.
            AnswerKeypad("-")
            ' The keypad timer was started just above, so the lone minus is waiting when the
            ' private handler opens its keypad.
            GetType(Variables).GetMethod("AVarBtn5_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Port.ReadHoldingRegisters(0, 1, 15940, 2, MainStartup.UpdateRate0)
            Poll(Port, 0)
            ' The device's float and the window's label are both expected to still read "4.5".
            Assert.Equal({"4.5", "4.5"}, {Port.Float(0, 0).ToString(), Window.AnalogLbl5.Text})
        Finally
            Window.Dispose()
            Port.CloseConnection()
        End Try
    End Sub

    ''' <summary>A PM with zone 3 in use has zone 3's temperature (a float) polled on slot 3.</summary>
    <Fact>
    Public Sub PMZone3TemperatureIsPolledWhenZone3IsUsed()
        ' When a PM station has zone 3 in use, its temperature must be polled as a float on slot
        ' 3.
        Dim Info = MainStartup.SetupInfo1
        Dim Panel = MainStartup.ControlMain1
        ' This test opens its link through ModbusTests instead of Station, so the station fields
        ' it needs are set on the next lines.
        Dim Port = ModbusTests.OpenPort(ModbusTests.F4TSetup())
        ' Zone 3's button is saved and restored in Finally, since the shared setup outlives the
        ' test.
        Dim Zone3 As String = Info.ZoneButton3
        Info.NetworkAddr = 1 : Info.F4ChannelNumber = 10 : Info.ZoneButton3 = "YES"
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        If Grid.Rows.Count = 0 Then Grid.Rows.Add()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' The temperature is written at the address the panel already holds for zone 3, the
            ' same one the PM read is expected to poll.
            WriteFloats(Port, Panel.ZoneTempAddr3, 72.5F)
            PMReadAll.Parameters(Port, Info, Panel)
            ' Slot 3 is run once after PMReadAll has set it up. Its float must then be the 72.5
            ' written above.
            Poll(Port, 3)
            Assert.Equal(72.5F, Port.Float(3, 0))
        Finally
            Info.ZoneButton3 = Zone3
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

End Class
