''' <summary>
''' Handlers of the graph setup and the MCT4 profile editor, through the forms' own controls.
''' </summary>
Public Class SetupGraphAndMCT4EditorHandlerTests

    <Fact>
    Public Sub SetupGraphPenCheckBoxesShowAndHideTheirSeries()
        ' The window is titled for station 1, and every check below reads station 1's chart and
        ' settings.
        Dim Graph As New SetupGraph With {.Text = "Setup Graph 1"}
        Dim Chart = MainStartup.ControlMain1.Chart1
        ' IsLoaded is a shared flag. It is turned on for the edits and back off in Finally;
        ' otherwise every later SetupGraph would start with it on.
        SetupGraph.IsLoaded = True
        Try
            ' Ticking pen 20 is expected to show the "PID 1 Setpoint" series and label the box
            ' "On". Unticking it hides the series and stores Unchecked in PenCkBx20.
            Graph.PenChkBx20.Checked = True
            Assert.True(Chart.Series("PID 1 Setpoint").Enabled)
            Assert.Equal("On", Graph.PenChkBx20.Text)
            Graph.PenChkBx20.Checked = False
            Assert.False(Chart.Series("PID 1 Setpoint").Enabled)
            Assert.Equal(CInt(CheckState.Unchecked), CInt(MainStartup.SetupInfo1.PenCkBx20))

            ' An analog pen: AinCkBx32 drives "Analog 32" and is stored as AinPenCkBx32.
            Graph.AinCkBx32.Checked = True
            Assert.True(Chart.Series("Analog 32").Enabled)
            Assert.True(CBool(MainStartup.SetupInfo1.AinPenCkBx32))
            ' Only the ticked analog pen changes, and "Analog 33" stays hidden.
            Assert.False(Chart.Series("Analog 33").Enabled)

            ' A band pen shows only while its current setpoint pen is shown.
            Graph.CurrentSPCkBx1.Checked = False
            ' The current setpoint pen was turned off first, so the high band choice is stored as
            ' ticked while its series stays hidden.
            Graph.HighBandChkBx.Checked = True
            Assert.False(Chart.Series("High Band").Enabled)
            Assert.True(CBool(MainStartup.SetupInfo1.BandHighCkBx))
        Finally
            SetupGraph.IsLoaded = False
        End Try
    End Sub

    ''' <summary>Types Entry on the keypad as soon as it shows.</summary>
    Private Shared Function Typing(Entry As String) As Timer
        ' The timer watches the default keypad from My.Forms rather than a keypad of its own.
        Dim Pad = Global.Profile.Utility.My.MyProject.Forms.Keyboard1
        ' A Windows Forms timer ticks on the UI thread, and only while messages are being pumped.
        ' It checks every 100 ms.
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   ' Ticks that come before the keypad is on screen do nothing.
                                   If Not Pad.Visible Then Return
                                   ' The timer stops before typing, so a later tick cannot type a
                                   ' second time while Enter is being handled.
                                   Typer.Stop()
                                   Pad.Display1.Text = Entry
                                   Pad.EnterBtn.PerformClick()
                               End Sub
        Typer.Start()
        Return Typer
    End Function

    <Fact>
    Public Sub SetupGraphSampleRateInMinutesKeepsTheMinimumInSeconds()
        Dim Graph As New SetupGraph With {.Text = "Setup Graph 1"}
        ' UpdateRate1 to UpdateRate10 are shared fields found by name. Their values are saved
        ' here, and Finally writes them back.
        Dim Rates = Enumerable.Range(1, 10).Select(Function(i) GetType(MainStartup).GetField("UpdateRate" & i)).ToDictionary(Function(f) f, Function(f) f.GetValue(Nothing))
        SetupGraph.IsLoaded = True
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' Index 1 of the units box selects minutes for the entry typed below.
            Graph.UnitsCmboBx.SelectedIndex = 1
            ' The typer is started before the handler is called, so it is already waiting when the
            ' keypad shows.
            Typing("0.01")
            ' SampleBtn_Click_1 is private and is called directly, with Nothing as sender.
            GetType(SetupGraph).GetMethod("SampleBtn_Click_1", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Graph, {Nothing, EventArgs.Empty})
            ' 0.01 minutes is 0.6 s, below the minimum: the minimum is kept, in seconds.
            Assert.Equal({"4.0", "0"}, {CStr(MainStartup.SetupInfo1.SampleRateValue), CStr(MainStartup.SetupInfo1.GraphSampleRate)})
        Finally
            ' The closer is stopped, and the shared flag and rates are restored, whatever the
            ' asserts did.
            Closer.Stop()
            SetupGraph.IsLoaded = False
            For Each Saved In Rates : Saved.Key.SetValue(Nothing, Saved.Value) : Next
        End Try
    End Sub

    <Fact>
    Public Sub MonitorGraphSampleRateInMinutesKeepsTheFourSecondMinimum()
        Dim Window As New SetupMonitorGraph
        ' The chart timer's interval is saved so the test can expect it unchanged after 0.01
        ' minutes is refused, while the value box shows 4.0.
        Dim Interval As Integer = MainStartup.Monitor1.ChartTimer.Interval
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Window.UnitsCmboBx.SelectedIndex = 1
            Typing("0.01")
            GetType(SetupMonitorGraph).GetMethod("SampleBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.Equal(Interval, MainStartup.Monitor1.ChartTimer.Interval)
            Assert.Equal("4.0", Window.SamRateValue.Text)
        Finally
            Closer.Stop()
            ' The window was never shown, so it is disposed rather than closed.
            Window.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MonitorGraphSetupShowsTheTrendTimeOfTheSavedRate()
        Dim Menus = MainStartup.Menus
        ' Both menu values are saved here and written back in Finally.
        Dim Saved = {Menus.MSampleRateValue, Menus.GraphSampleRate}
        ' A rate of 10.0 with GraphSampleRate 0 is read in seconds, so the expected trend time is
        ' MaxDataPoints times 10 s. For example, 1000 points give 10000 s, shown as 2 Hours 46
        ' Minutes 40 Seconds.
        Menus.MSampleRateValue = "10.0" : Menus.GraphSampleRate = 0
        Dim Window As New SetupMonitorGraph
        Try
            Window.Show()
            Dim Span = TimeSpan.FromSeconds(MainStartup.MaxDataPoints * 10)
            Assert.Contains(Span.Hours & " Hours " & Span.Minutes & " Minutes " & Span.Seconds & " Seconds", Window.CalcTimeLbl.Text)
        Finally
            Window.Close()
            Menus.MSampleRateValue = Saved(0) : Menus.GraphSampleRate = Saved(1)
        End Try
    End Sub

    <Fact>
    Public Sub MCT4EditorInsertAfterAddsAStepThatTakesItsOwnValues()
        ' Once shown, the editor is expected to hold a single step.
        Dim Editor As New MCT4ProfileEditor With {.Text = "Profile Editor 1"}
        Editor.Show()
        Try
            Assert.Equal(1, Editor.StepLstBx.Items.Count)
            ' The value typed into step 0 before the insert must stay in row 0, which the last
            ' checks confirm.
            Editor.SP1TxBx.Text = "100"
            Editor.InsertAfterBtn.PerformClick()

            Assert.Equal(2, Editor.TempProfile.Rows.Count)
            Assert.Equal(2, Editor.StepLstBx.Items.Count)
            Assert.Equal(1, Editor.StepLstBx.SelectedIndex)
            ' The new step starts blank and keeps what is typed for it.
            Assert.Equal("0", Editor.SP1TxBx.Text)
            ' The new step's setpoint box reads "0", so values typed from here on go only to row
            ' 1.
            Editor.SP1TxBx.Text = "250.5"
            ' HoldBackLimTxBx2 writes the HoldBackLimitLoop2 column.
            Editor.HoldBackLimTxBx2.Text = "3"
            Assert.Equal(250.5, CDbl(Editor.TempProfile.Rows(1)("TargetSP1")))
            Assert.Equal(3.0, CDbl(Editor.TempProfile.Rows(1)("HoldBackLimitLoop2")))
            Assert.Equal(100.0, CDbl(Editor.TempProfile.Rows(0)("TargetSP1")))

            ' With step 1 selected, inserting before puts a blank row at index 1 and moves the
            ' 250.5 step down to row 2.
            Editor.InsertBeforeBtn.PerformClick()
            Assert.Equal(3, Editor.TempProfile.Rows.Count)
            Assert.Equal(250.5, CDbl(Editor.TempProfile.Rows(2)("TargetSP1")))
            ' Deleting removes the selected blank step. The selection is expected to fall back to
            ' step 0, whose box shows "100" again.
            Editor.DeleteStepBtn.PerformClick()
            Assert.Equal(2, Editor.TempProfile.Rows.Count)
            Assert.Equal(0, Editor.StepLstBx.SelectedIndex)
            Assert.Equal("100", Editor.SP1TxBx.Text)
        Finally
            Editor.Close()
        End Try
    End Sub
End Class

''' <summary>
''' Station windows opened from station 1's panel menus: the options their boxes and buttons keep.
''' </summary>
Public Class StationSetupHandlerTests

    ''' <summary>
    ''' This is a short name for the default form instances, through which the tests read the
    ''' windows the menus open.
    ''' </summary>
    Private Shared ReadOnly Forms As Global.Profile.Utility.My.MyProject.MyForms = Global.Profile.Utility.My.MyProject.Forms

    ''' <summary>Closes any message box while the test runs.</summary>
    Friend Shared Function BoxCloser() As Timer
        ' Every 200 ms the timer closes any open form whose type name contains "MessageBox". The
        ' caller must stop it, and each test does so in Finally.
        Dim Closer As New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    ' The open forms are copied to an array first, because closing
                                    ' a form changes Application.OpenForms while it is being
                                    ' walked.
                                    For Each Open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If Open.GetType().Name.Contains("MessageBox") Then Open.Close()
                                    Next
                                End Sub
        Closer.Start()
        Return Closer
    End Function

    <Fact>
    Public Sub DataLogOptionsAreKeptInTheStationsLogSettings()
        ' Station 1 starts with both options off, so the ticks below are what turn them on.
        MainStartup.SetupInfo1.F4tNumber = 1
        MainStartup.DataLogSettings1.PermissionCkBx = False
        MainStartup.DataLogSettings1.PowerOnChkBx = False
        Dim Closer = BoxCloser()
        Try
            ' Call is needed for a statement that begins with New. The panel takes station 1's
            ' control name, and the test then expects station 1's data log window and settings to
            ' respond.
            Call New Main1 With {.Name = "ControlMain1"}.SetupDataLoggingMenuItem.PerformClick()
            Forms.IDataLogSetup1.PermissionCkBx.Checked = True
            Forms.IDataLogSetup1.PowerOnChkBx.Checked = True
            ' Ticking a box is expected to change DataLogSettings1 at once, with no save step.
            Assert.True(CBool(MainStartup.DataLogSettings1.PermissionCkBx))
            Assert.True(CBool(MainStartup.DataLogSettings1.PowerOnChkBx))
            Forms.IDataLogSetup1.PowerOnChkBx.Checked = False
            ' Unticking is written back in the same way.
            Assert.False(CBool(MainStartup.DataLogSettings1.PowerOnChkBx))
        Finally
            Forms.IDataLogSetup1.Close()
            Closer.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' The file-name preview is built anew each time: with no profile chosen (the list holds "Active
    ''' Profile") and by the list's Up and Down buttons with the first part unticked.
    ''' </summary>
    <Fact>
    Public Sub DataLogFileNamePreviewIsBuiltAnewEachTime()
        ' After a move, the preview is expected to start with this station name. The cleared
        ' profile choice leaves "Active Profile" in the list.
        MainStartup.SetupInfo1.F4tNumber = 1
        MainStartup.SetupInfo1.F4tName = "Oven 1"
        MainStartup.ControlMain1.ProfileCmBx.SelectedIndex = -1
        Dim Closer = BoxCloser()
        Try
            Call New Main1 With {.Name = "ControlMain1"}.SetupDataLoggingMenuItem.PerformClick()
            Dim Setup = Forms.IDataLogSetup1
            ' No batch is loaded, so the Batch ID part, which needs one, is taken out of the list.
            For Each Item As ListViewItem In Setup.FileListView.Items
                ' Every part is unticked, so the name can only be built from the user value.
                If Item.Text = "Batch ID" Then Item.Text = "Seconds"
                Item.Checked = False
            Next
            Setup.UserValueChkbx.Checked = True
            Setup.UserValueTxBx.Text = "Run"
            ' Before any move, the preview holds just the user value and the extension.
            Assert.Equal("_Run.csv", Setup.DateLbl.Text)
            ' PerformClick needs the buttons on screen, so their handlers are called.
            For Each Handler In {"UpBtn_Click", "UpBtn_Click", "DownBtn_Click"}
                GetType(DataLogSetup).GetMethod(Handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Setup, {Setup, EventArgs.Empty})
                Assert.Equal("Oven 1_Run.csv", Setup.DateLbl.Text)
            Next
        Finally
            Forms.IDataLogSetup1.Close()
            Closer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub UntickingTheReportsAutoSaveTurnsItOff()
        MainStartup.SetupInfo1.F4tNumber = 1
        ' The saved setting starts on, and the report window is expected to open with it ticked.
        MainStartup.ReportSettings1.ReportCkBx = True
        Dim Closer = BoxCloser()
        Try
            Call New Main1 With {.Name = "ControlMain1"}.ConfigureReportMenuItem.PerformClick()
            Assert.True(Forms.IEditReport1.PDFSaveCkBx.Checked)
            Forms.IEditReport1.PDFSaveCkBx.Checked = False
            ' Leaving through ReturnBtn is expected to store the unticked box as off.
            Forms.IEditReport1.ReturnBtn.PerformClick()
            Assert.False(CBool(MainStartup.ReportSettings1.ReportCkBx))
        Finally
            Closer.Stop()
        End Try
    End Sub

    ''' <summary>Station 18's data log window works on station 18's report settings, as 1 to 17 do.</summary>
    <Fact>
    Public Sub AutoSavePdfOnStation18TurnsItsReportAutoSaveOff()
        MainStartup.SetupInfo18.F4tNumber = 18
        MainStartup.ReportSettings18.ReportCkBx = True
        Dim Closer = BoxCloser()
        Try
            Call New Main1 With {.Name = "ControlMain18"}.SetupDataLoggingMenuItem.PerformClick()
            ' The box is flipped rather than set, so it changes whatever state it opened in.
            Forms.IDataLogSetup18.PDFProfCkBx.Checked = Not Forms.IDataLogSetup18.PDFProfCkBx.Checked
            Assert.False(CBool(MainStartup.ReportSettings18.ReportCkBx))
        Finally
            Forms.IDataLogSetup18.Close()
            Closer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub F4SetupBlankNameFallsBackAndEthernetShowsTheAddress()
        Dim Setup As New F4Setup
        Try
            Setup.Show()
            ' A name made only of spaces is expected to fall back to "F4 Name".
            Setup.F4NameTxtBx.Text = "  "
            ' Validated is called directly, because the box never loses focus during the test.
            GetType(F4Setup).GetMethod("F4NameTxtBx_Validated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Setup, {Setup.F4NameTxtBx, EventArgs.Empty})
            Assert.Equal("F4 Name", Setup.F4NameTxtBx.Text)
            ' Turning Modbus RTU off is expected to show the IP address button and hide the
            ' network address one. Visible can read True only because the window is shown.
            Setup.ModbusRTUCkBx.Checked = False
            Assert.True(Setup.IPaddressBtn.Visible)
            Assert.False(Setup.NetworkAddrBtn.Visible)
        Finally
            Setup.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MonitorRewindAndForwardMoveTheViewByItsWidth()
        ' The monitor sits on a shown 1500 by 900 form, so its chart is laid out at a real size.
        Dim Host As New Form With {.Size = New System.Drawing.Size(1500, 900)}
        Dim Monitor As New MonitorChart
        Host.Controls.Add(Monitor)
        ' OnClick is protected, so it is called through reflection to raise each button's Click.
        Dim OnClick = GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Try
            Host.Show()
            ' The points run from X 0 to 99, so the data spans 99.
            For i = 0 To 99 : Monitor.Chart1.Series(0).Points.AddXY(i, i) : Next
            Dim View = Monitor.Chart1.ChartAreas(0).AxisX.ScaleView
            ' Unzoomed, the view becomes the newest half of the data and moves one width back.
            OnClick.Invoke(Monitor.RewindButton, {EventArgs.Empty})
            Assert.Equal("Paused", Monitor.GraphStatLbl.Text)
            ' Half of 99 is 49.5, so the newest half runs from 49.5 to 99, and one width back puts
            ' the view at 0. Forward then moves it one width on, to 49.5.
            Assert.Equal(49.5, View.Size)
            Assert.Equal(0.0, View.Position)
            OnClick.Invoke(Monitor.ForwardButton, {EventArgs.Empty})
            Assert.Equal(49.5, View.Position)
        Finally
            Host.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A press and release on a zoomed monitor's scroll bar redraws its time labels; a later click
    ''' on the plot leaves the labels as they are.
    ''' </summary>
    <Fact>
    Public Sub MonitorScrollBarReleaseRedrawsLabelsOnlyOnce()
        Dim Host As New Form With {.Size = New System.Drawing.Size(1500, 900)}
        Dim Monitor As New MonitorChart
        Host.Controls.Add(Monitor)
        Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Each click is a left press and release at x 200 and the given height. About 400 ms of
        ' message pumping follows, so work the chart queued runs before the assert.
        Dim Click = Sub(Y As Integer)
                        Dim Args As New MouseEventArgs(MouseButtons.Left, 1, 200, Y, 0)
                        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(Monitor.Chart1, {Args})
                        GetType(Control).GetMethod("OnMouseUp", Flags).Invoke(Monitor.Chart1, {Args})
                        For i As Integer = 1 To 20 : Application.DoEvents() : Threading.Thread.Sleep(20) : Next
                    End Sub
        Try
            Host.Show()
            Dim Axis = Monitor.Chart1.ChartAreas(0).AxisX
            ' A one-minute zoom around now, in OLE dates, puts the axis into a zoomed view.
            Axis.ScaleView.Zoom(Now.ToOADate(), Now.AddMinutes(1).ToOADate())
            ' A point five pixels above the bottom edge is taken as the scroll bar, and after the
            ' release the labels are expected to be off.
            Click(Monitor.Chart1.Height - 5)
            Assert.False(Axis.LabelStyle.Enabled)
            ' The test turns the labels back on, and a click in the middle of the plot is then
            ' expected to leave them on.
            Axis.LabelStyle.Enabled = True
            Click(Monitor.Chart1.Height \ 2)
            Assert.True(Axis.LabelStyle.Enabled)
        Finally
            Host.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MonitorChartWithUnsetBoundsScalesItselfUnderAnotherCulture()
        ' The culture and the four bounds are shared, so they are saved here and restored in
        ' Finally.
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        Dim Menus = MainStartup.Menus
        Dim Bounds = {Menus.MYaxisMinL, Menus.MYaxisMaxL, Menus.MYaxisMinR, Menus.MYaxisMaxR}
        ' Setting the bounds to Nothing leaves them unset.
        Menus.MYaxisMinL = Nothing : Menus.MYaxisMaxL = Nothing : Menus.MYaxisMinR = Nothing : Menus.MYaxisMaxR = Nothing
        Try
            ' Russian writes not-a-number as "не число".
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
            InitMonitor.Graph(MainStartup.Monitor1)
            Dim Area = MainStartup.Monitor1.Chart1.ChartAreas(0)
            ' All four axis limits are expected to be Double.NaN, which the chart control takes as
            ' automatic scaling.
            Assert.Equal({Double.NaN, Double.NaN, Double.NaN, Double.NaN}, {Area.AxisY.Minimum, Area.AxisY.Maximum, Area.AxisY2.Minimum, Area.AxisY2.Maximum})
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
            Menus.MYaxisMinL = Bounds(0) : Menus.MYaxisMaxL = Bounds(1) : Menus.MYaxisMinR = Bounds(2) : Menus.MYaxisMaxR = Bounds(3)
        End Try
    End Sub

    <Fact>
    Public Sub CommsNetworkAddressTakesADecimalAsOutOfRange()
        Dim Window As New Comms
        ' This timer answers the keypad with "1.5" as soon as it shows.
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   If Not Forms.Keyboard1.Visible Then Return
                                   Typer.Stop()
                                   Forms.Keyboard1.Display1.Text = "1.5"
                                   Forms.Keyboard1.EnterBtn.PerformClick()
                               End Sub
        Dim Closer = BoxCloser()
        Try
            Typer.Start()
            GetType(Comms).GetMethod("NetworkAddrBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            ' The decimal entry is expected to leave the box reading "1", not 1.5.
            Assert.Equal("1", Window.NetworkAddr.Text)
        Finally
            Typer.Stop()
            Closer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub PMSetupNetworkAddressWithALeadingZeroIsTakenAsTheSameAddress()
        Dim Window As New PM_Setup
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   If Not Forms.Keyboard1.Visible Then Return
                                   Typer.Stop()
                                   Forms.Keyboard1.Display1.Text = "05"
                                   Forms.Keyboard1.EnterBtn.PerformClick()
                               End Sub
        Dim Closer = BoxCloser()
        ' The shared grid gets one row for a controller at address 5. The entry "05" is expected
        ' to be taken as that same address and refused.
        Grid.Rows.Clear()
        Grid.Rows.Add()
        Grid("NetworkAddress", 0).Value = "Slave #: 5"
        Try
            ' The box starts at "1", so a refused entry can be seen to leave it unchanged.
            Window.NetworkAddr.Text = "1"
            Typer.Start()
            GetType(PM_Setup).GetMethod("NetworkAddrBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.Equal("1", Window.NetworkAddr.Text)
        Finally
            Typer.Stop()
            Closer.Stop()
            ' The shared grid is emptied again so the address row does not reach later tests.
            Grid.Rows.Clear()
            Window.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub F4TSetupNetworkAddressWithALeadingZeroIsTakenAsTheSameAddress()
        Dim Window As New Setup
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   If Not Forms.Keyboard1.Visible Then Return
                                   Typer.Stop()
                                   Forms.Keyboard1.Display1.Text = "05"
                                   Forms.Keyboard1.EnterBtn.PerformClick()
                               End Sub
        Dim Closer = BoxCloser()
        Grid.Rows.Clear()
        Grid.Rows.Add()
        Grid("NetworkAddress", 0).Value = "Slave #: 5"
        Try
            Window.NetworkAddr.Text = "1"
            Typer.Start()
            ' The F4T setup window is checked in the same way as PM_Setup above.
            GetType(Setup).GetMethod("NetworkAddrBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.Equal("1", Window.NetworkAddr.Text)
        Finally
            Typer.Stop()
            Closer.Stop()
            Grid.Rows.Clear()
            Window.Dispose()
        End Try
    End Sub

    ''' <summary>A cascade loop 1 whose first free setpoint has no input stays off and unconnected.</summary>
    <Fact>
    Public Sub F4TSetupCascadeLoopRefusedOnSP1IsNotConnectedToSP2()
        ' IsLoaded and the private ControlMain are set without showing the window.
        Dim Window As New Setup With {.IsLoaded = True}
        GetType(Setup).GetField("ControlMain", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Window, New Main1)
        Window.LoopLbl1.Text = "Cascade" : Window.LPBtn1.Text = "YES"
        ' Loop 1 is a cascade loop whose first input is "None" while the second is "Slot 1".
        Window.PVInputLbl1.Text = "None" : Window.PVInputLbl2.Text = "Slot 1"
        Window.LP1CkBx.Checked = True
        ' Ticking the loop is expected to be undone, and its setpoint label must not mention SP2.
        Assert.False(Window.LP1CkBx.Checked)
        Assert.DoesNotContain("to SP2", Window.SPLbl1.Text)
        Window.Dispose()
    End Sub

    ''' <summary>The IP address of a 26th MCT4 goes with station 26's settings, as for the first 25.</summary>
    <Fact>
    Public Sub MCT4IPAddressForTheTwentySixthUnitUsesStation26Settings()
        Dim Window As New MCT4Setup
        Dim Grid As DataGridView = Forms.MainStartup.DataGridView1
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   If Not Forms.Keyboard1.Visible Then Return
                                   Typer.Stop()
                                   Forms.Keyboard1.Display1.Text = "127.0.0.1"
                                   Forms.Keyboard1.EnterBtn.PerformClick()
                               End Sub
        Dim Closer = BoxCloser()
        Grid.Rows.Clear()
        ' Rows.Add(25) adds 25 rows, so the next MCT4 is the 26th and is expected to use
        ' SetupInfo26.
        Grid.Rows.Add(25)
        Grid("F4tName", 0).Value = "Oven 1"
        Try
            Typer.Start()
            GetType(MCT4Setup).GetMethod("IPaddressBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            ' SetupInfoTemp is private. Assert.Same checks that it holds that very object.
            Assert.Same(MainStartup.SetupInfo26, GetType(MCT4Setup).GetField("SetupInfoTemp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window))
        Finally
            Typer.Stop()
            Closer.Stop()
            Grid.Rows.Clear()
            Window.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MCT4NetworkAddressTakesADecimalAsOutOfRange()
        Dim Window As New MCT4Setup
        ' The current text is saved, because the only check is that a decimal leaves it unchanged.
        Dim Before As String = Window.NetworkAddr.Text
        Dim Typer As New Timer With {.Interval = 100}
        AddHandler Typer.Tick, Sub()
                                   If Not Forms.Keyboard1.Visible Then Return
                                   Typer.Stop()
                                   Forms.Keyboard1.Display1.Text = "1.5"
                                   Forms.Keyboard1.EnterBtn.PerformClick()
                               End Sub
        Dim Closer = BoxCloser()
        Try
            Typer.Start()
            GetType(MCT4Setup).GetMethod("NetworkAddrBtn_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Window, {Nothing, EventArgs.Empty})
            Assert.Equal(Before, Window.NetworkAddr.Text)
        Finally
            Typer.Stop()
            Closer.Stop()
        End Try
    End Sub

    ''' <summary>Station 31 gets its own database window, as 1 to 30 do.</summary>
    <Fact>
    Public Sub Station31HandsBackItsOwnDatabaseWindow()
        ' Every slot starts as Nothing, and Database is the one the test checks after the call.
        Dim Main As Main1 = Nothing, Port As AxMBAXPLib.AxMbaxp = Nothing, Info As SetupInfo = Nothing, Control As Control1 = Nothing
        Dim Alarm1 As Alarm1 = Nothing, Alarm2 As Alarm2 = Nothing, FileName As String = "", Tune As Tune = Nothing, LogSetup As DataLogSetup = Nothing
        Dim Limit As Limit = Nothing, View As ViewData = Nothing, Profile As Profile1 = Nothing, Edit As SetupEdit = Nothing, F4Edit As F4SetupEdit = Nothing
        Dim Soft As SoftAlarms = Nothing, Editor As ProfileEditor = Nothing, Graph As SetupGraph = Nothing, PMEdit As PMSetupEdit = Nothing
        Dim LogSettings As DataLogSettings = Nothing, Vars As Variables = Nothing, Analog As Analog = Nothing, Report As ReportMgr = Nothing
        Dim Tolerance As Tolerance = Nothing, Pid As PidSets = Nothing
        ' Database starts as station 30's window, so the assert shows the call replaced it rather
        ' than leaving it.
        Dim Database As Database = Forms.IDatabase30
        SelectForm.Used("31", Main, Port, Info, Control, Alarm1, Alarm2, FileName, Tune, LogSetup, Limit, View, Profile, Edit, F4Edit, Soft, Editor, Graph, PMEdit, LogSettings, Vars, Analog, Database, Report, Tolerance, Pid)
        Assert.Same(Forms.IDatabase31, Database)
        ' The window is expected to be titled for station 31.
        Assert.Equal("Database Setup 31", Database.Text)
    End Sub

    ''' <summary>An Ethernet add whose address has only three parts says why it stopped (AddComm's Catches).</summary>
    <Fact>
    Public Sub AddWithAThreePartAddressSaysWhy()
        ' Saved controllers are cleared before and after, so neither add meets controllers left by
        ' an earlier test.
        StartupTests.ClearSavedControllers()
        Dim Window As New Setup
        Dim Mct4 As New MCT4Setup
        ' Both windows hold a three-part address, and each add is expected to end with exactly one
        ' message, collected by MainMenuTests.Answering.
        Window.IPLabel.Text = "127.0.0"
        Mct4.IPLabel.Text = "127.0.0"
        Try
            Assert.Single(MainMenuTests.Answering(Sub() AddComm.ToArray(New SetupInfo, 1, Window)))
            Assert.Single(MainMenuTests.Answering(Sub() AddComm.ToMCT4Array(New SetupInfo, 1, Mct4)))
        Finally
            Window.Dispose()
            Mct4.Dispose()
            StartupTests.ClearSavedControllers()
        End Try
    End Sub

End Class

''' <summary>
''' The PID sets window of an F4T station on the device stand-in writes an entry to the controller.
''' </summary>
Public Class PidSetsHandlerTests
    Implements IClassFixture(Of ModbusDeviceFixture)

    <Fact>
    Public Sub F4THeatBandEntryIsWrittenToTheController()
        Dim Info = MainStartup.SetupInfo1
        ' Station 1 is set up as F4T 1 at address 1, with zone 1 turned on and named so the PID
        ' list reads "Zone 1 PID 1".
        Info.F4tNumber = 1 : Info.NetworkAddr = 1 : Info.F4ChannelNumber = 0
        Info.ZoneButton1 = "YES" : Info.ZoneName1 = "Zone 1" : Info.ZoneLoopComboBox1 = 0
        Dim Port = Global.Profile.Utility.My.MyProject.Forms.MainStartup.AxMbaxp1
        ' The port connects to the local machine with a 5 s timeout, and the test stops if the
        ' connection fails.
        Port.IPAddr1 = 127 : Port.IPAddr2 = 0 : Port.IPAddr3 = 0 : Port.IPAddr4 = 1
        Port.ConnectTimeout = 5000
        Assert.True(Port.OpenConnection())
        MainStartup.ControlMain1.Isloaded = True
        Dim Sets = Global.Profile.Utility.My.MyProject.Forms.IPidSets1
        ' Closing validates the box that has the focus; a message it shows is closed.
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            ' Clicking the panel's menu item is expected to open the shared IPidSets1 window with
            ' zone 1's first set chosen.
            Call New Main1 With {.Name = "ControlMain1"}.PIDSetsMenuItem.PerformClick()
            Assert.Equal("Zone 1 PID 1", Sets.ZoneCmBx.SelectedItem.ToString)
            Sets.HPB1TxBx.Text = "11.5"
            Dim Args As New ComponentModel.CancelEventArgs
            ' The validating handler runs directly with the box as sender. The entry is expected
            ' to pass and be stored as 11.5.
            GetType(PidSets).GetMethod("HPB1TxBx_Validating", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Sets, {Sets.HPB1TxBx, Args})
            Assert.False(Args.Cancel)
            Assert.Equal(11.5, MainStartup.ControlMain1.F4TPidSets1(0))

            ' Heat PB of loop 1's main set: the fourth float of the Int1Addr block.
            Port.ReadHoldingRegisters(0, 1, MainStartup.ControlMain1.Int1Addr + 6, 2, MainStartup.UpdateRate0)
            ' Each float takes two registers, so the fourth starts at offset 6. UpdateOnce starts
            ' a single read, and the loop waits while IsBusy is true, for at most 500 tries of 10
            ' ms, about 5 s, before the value is checked.
            Port.UpdateOnce(0)
            For i As Integer = 1 To 500
                If Not Port.IsBusy(0) Then Exit For
                System.Threading.Thread.Sleep(10)
            Next
            Assert.Equal(11.5F, Port.Float(0, 0))
        Finally
            ' The window, the closer and the connection are all released whatever the asserts did.
            Sets.Close()
            Closer.Stop()
            Port.CloseConnection()
        End Try
    End Sub

End Class
