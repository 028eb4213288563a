Imports System.Reflection

''' <summary>
''' A data log started and ended from station 1's View Data window: the file it writes and the
''' grid it shows.
''' </summary>
Public Class DataLogTests

    Private Shared ReadOnly Forms As Global.Profile.Utility.My.MyProject.MyForms = Global.Profile.Utility.My.MyProject.Forms

    ''' <summary>
    ''' Starts a data log of station 1 into Folder from its View Data window, as a user does.
    ''' </summary>
    Private Shared Sub StartLog(Folder As String)
        MainStartup.DataLogSettings1.DataFileFolderPath = Folder
        MainStartup.DataLogSettings1.UserNameCkBx = True
        MainStartup.DataLogSettings1.EncryptCkBx = False
        MainStartup.DataLogSettings1.DateFormat = "MM/dd/yyyy"
        MainStartup.ControlMain1.Name = "ControlMain1"
        MainStartup.ControlMain1.EnableLbl.Text = "OFF"
        MainStartup.ControlMain1.ViewDataLogMenuItem.PerformClick()
        Forms.IViewData1.StartDataLogBtn.PerformClick()
    End Sub

    ''' <summary>Starts station 1's log in a new folder from its View Data window, logs two rows and gives the folder.</summary>
    Private Shared Function StartLogWithTwoRows() As String
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N"))
        StartLog(Folder)
        Dim Tick = GetType(Main1).GetMethod("DataTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
        Tick.Invoke(MainStartup.ControlMain1, {Nothing, EventArgs.Empty})
        Tick.Invoke(MainStartup.ControlMain1, {Nothing, EventArgs.Empty})
        Return Folder
    End Function

    <Fact>
    Public Sub LoggedRowsHaveTheHeadersFieldsAndTheNotesColumn()
        Dim Panel = MainStartup.ControlMain1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Dim Folder = StartLogWithTwoRows()
        Try
            Forms.IViewData1.EndDataLogBtn.PerformClick()

            Dim Lines = IO.File.ReadAllLines(Panel.DataLogFile)
            Dim Header = Lines(0).Split(","c)
            Assert.Contains("* User Name", Header)
            Assert.Equal(8, Lines.Length)
            For Each Line In Lines
                Assert.Equal(Header.Length, Line.Split(","c).Length)
            Next
            Dim Grid = Forms.IViewData1.DataViewerDGV
            Assert.Contains(Grid.Rows.Cast(Of DataGridViewRow), Function(Row) "End of Datalog File".Equals(Row.Cells("* Data Log Notes").Value))
        Finally
            Panel.DataTimer.Enabled = False
            Forms.IViewData1.Close()
            Closer.Stop()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    ''' <summary>A note on a logged row one field short of the notes column keeps the row's last value.</summary>
    <Fact>
    Public Sub EventNoteOnAShortRowKeepsItsLastValue()
        Dim Panel As New Main1
        Panel.DataLogFile = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N") & ".csv")
        Panel.HeaderRow = "Date,Time,PV1,* Data Log Notes,IsSummary"
        For Each Name In {"Date", "Time", "PV1", "Data_Log_Notes"}
            Panel.SQLDataTable.Columns.Add(Name, GetType(String))
        Next
        Panel.DataRow = "01012026,10:00:00,72.5"
        Panel.DataTimer.Enabled = True
        Try
            AddUser.Note("Door opened", Panel, Forms.IViewData1, Forms.IDataLogSetup1, MainStartup.DataLogSettings1)
            Assert.Equal("01012026,10:00:00,72.5,Event Note: Door opened,0", Panel.DataRow)
        Finally
            Panel.DataTimer.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' With "Start/Stop with profile", the profile's end ends the log as End Data Log does: the
    ''' timer stops and the end markers close the file.
    ''' </summary>
    <Fact>
    Public Sub ProfileEndEndsALogStartedWithTheProfile()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Dim Panel = MainStartup.ControlMain1
        Dim Folder = StartLogWithTwoRows()
        Try
            Panel.Isloaded = True
            Forms.IViewData1.Close()
            Panel.ProfileStatusValue1.Text = "Running"
            MainStartup.DataLogSettings1.DataLogProfCkBx = True
            Panel.ProfileStatusValue1.Text = "Completed"

            Assert.False(Panel.DataTimer.Enabled)
            Dim Lines = IO.File.ReadAllLines(Panel.DataLogFile)
            Assert.Contains("Data Log Ended", Lines(Lines.Length - 4))
            Assert.Contains("End of Datalog File", Lines.Last())
        Finally
            Panel.Isloaded = False
            MainStartup.DataLogSettings1.DataLogProfCkBx = False
            Panel.DataTimer.Enabled = False
            Closer.Stop()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub ProfileEndWritesTheReportWithItsValuesFilled()
        Dim Rows = RunProfileToReport(Nothing)
        Assert.Contains(Rows, Function(Row) Row(0) = "Data File:" AndAlso Row(1) = "Run7.csv")
        Assert.Contains(Rows, Function(Row) Row(0) = "Run Start:" AndAlso Row(1) = "10:00:00")
    End Sub

    <Fact>
    Public Sub ReportSummaryHasARowPerStepFromTheRowsLoggedInIt()
        MainStartup.ReportSettings1.SummaryDataCkBx = True
        MainStartup.SetupInfo1.BandHigh = "3"
        Try
            ' Step 1 logs PV 70 and 72 against set point 71, step 2 PV 80, 84 and 82 against 80.
            RunProfileToReport(Sub(Panel)
                                   ' The step table as the panel's load makes it.
                                   GetType(Main1).GetMethod("InitializeDataStructures", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Panel, Nothing)
                                   StartLog(MainStartup.ReportSettings1.PDFReportFolder)
                                   Dim Tick = GetType(Main1).GetMethod("DataTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   For Each Logged In {({"1", "Ramp Time", "70.0", "71.0"}), ({"1", "Ramp Time", "72.0", "71.0"}), ({"2", "Soak", "80.0", "80.0"}), ({"2", "Soak", "84.0", "80.0"}), ({"2", "Soak", "82.0", "80.0"})}
                                       Panel.StepNumber.Text = Logged(0)
                                       Panel.StepTypeValue1.Text = Logged(1)
                                       Panel.ZoneValue1.Text = Logged(2)
                                       Panel.CurSPValue1.Text = Logged(3)
                                       Tick.Invoke(Panel, {Nothing, EventArgs.Empty})
                                   Next
                               End Sub)
            Dim Cells = Function(R As DataRow) {R("StepNumber"), R("StepType"), R("StepDataPts"), R("StepMaxError"), R("StepMinError"), R("StepAvgError"), R("StepStdError"), R("TolHigh"), R("MaxPVOuter"), R("MinPVOuter")}
            Dim Steps = MainStartup.ControlMain1.SummaryStepData.Rows
            Assert.Equal(2, Steps.Count)
            Assert.Equal({1, "Ramp Time", 2, 1.0, -1.0, 0.0, Math.Sqrt(2), 3.0, 72.0, 70.0}, Cells(Steps(0)))
            Assert.Equal({2, "Soak", 3, 4.0, 0.0, 2.0, 2.0, 3.0, 84.0, 80.0}, Cells(Steps(1)))
        Finally
            MainStartup.ReportSettings1.SummaryDataCkBx = False
            MainStartup.ControlMain1.DataTimer.Enabled = False
            Forms.IViewData1.Close()
        End Try
    End Sub

    ''' <summary>A station that shows Completed from the start asks for no report and no profile-end text; a run's end does.</summary>
    <Fact>
    Public Sub CompletedAtStartAsksForNoReportOrTextButARunsEndDoes()
        Dim Cell As Cell1 = Forms.Cell1
        If Cell.ProfileButton.Text <> "Text Profile End ON" Then GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Cell.ProfileButton, {EventArgs.Empty})
        Dim Panel = MainStartup.ControlMain1
        MainStartup.ReportSettings1.ReportCkBx = True
        GlobalVariables.SMSFlag = 0
        Try
            Panel.ProfileStatusValue1.Text = "----"
            Panel.Isloaded = True
            Panel.ProfileStatusValue1.Text = "Completed"
            Assert.False(Panel.ReportGoFlag)
            Assert.Equal(0, GlobalVariables.SMSFlag)
            RunProfileToReport(Nothing)
            Assert.Equal(3, GlobalVariables.SMSFlag)
        Finally
            GlobalVariables.SMSFlag = 0
            Cell.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a profile on station 1 to its end (status Running, what During does, then Completed) and
    ''' writes its report as the panel's next chart tick does; returns the report's rows.
    ''' </summary>
    Private Shared Function RunProfileToReport(During As Action(Of Main1)) As List(Of String())
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "ReportTests" & Guid.NewGuid().ToString("N"))
        Dim Panel = MainStartup.ControlMain1
        Panel.Name = "ControlMain1"
        Panel.DataLogFile = "Run7.csv"
        MainStartup.SetupInfo1.F4tName = "Oven 1"
        Panel.StartTimeValue.Text = "10:00:00"
        MainStartup.ReportSettings1.ReportCkBx = True
        MainStartup.ReportSettings1.PDFReportFolder = Folder
        MainStartup.ReportSettings1.GILbl3 = "Data File:"
        MainStartup.ReportSettings1.GILbl4 = "Run Start:"
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Panel.Isloaded = True
            Panel.ProfileStatusValue1.Text = "Running"
            If During IsNot Nothing Then During(Panel)
            Panel.ProfileStatusValue1.Text = "Completed"
            GetType(Main1).GetMethod("UpdateFormAndReport", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Panel, Nothing)
            Assert.Single(IO.Directory.GetFiles(Folder, "*.pdf"))
            Return Forms.IReport1.ReportRows()
        Finally
            Panel.Isloaded = False
            Forms.IReport1.Close()
            Closer.Stop()
            MainStartup.ReportSettings1.ReportCkBx = False
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Function

    ''' <summary>The FTP password as FTP Login saves it decrypts right each time, not only the first time in a run.</summary>
    <Fact>
    Public Sub FTPPasswordSavedByFTPLoginDecryptsEachTime()
        With Forms.FTPLogin
            .Show()
            .FTPSiteTxBx.Text = "127.0.0.1"
            .FTPUserNameTxBx.Text = "user"
            .FTPPasswordTxBx.Text = "ftpPass1"
            .ReturnBtn.PerformClick()
        End With
        Assert.Equal("ftpPass1", Decrypt.EncryptText(MainStartup.Menus.FTPPW))
        Assert.Equal("ftpPass1", Decrypt.EncryptText(MainStartup.Menus.FTPPW))
    End Sub

    ''' <summary>Seconds chosen for the log file's name in slot 2 are in the name, so two logs started in one minute get two files.</summary>
    <Fact>
    Public Sub FileNameStampHasTheSecondsChosenInSlot2()
        Dim Settings As New DataLogSettings With {.ListBx1 = "Minutes", .ListCkBx1 = True, .ListBx2 = "Seconds", .ListCkBx2 = True}
        Assert.Matches("^\d\d-\d\d_$", CStr(GetDate.Values(Settings, New Main1, New SetupInfo)))
    End Sub

    ''' <summary>The active profile as a part of the log file's name, with no profile selected, leaves that part out, not the whole name.</summary>
    <Fact>
    Public Sub FileNameStampWithNoProfileSelectedKeepsItsOtherParts()
        Dim Settings As New DataLogSettings With {.ListBx1 = "Controller Name", .ListCkBx1 = True, .ListBx2 = "Active Profile", .ListCkBx2 = True}
        Assert.Equal("Oven 1_", CStr(GetDate.Values(Settings, New Main1, New SetupInfo With {.F4tName = "Oven 1"})))
    End Sub

    ''' <summary>Signing a log loaded from a folder other than the log folder adds the signature to the loaded file.</summary>
    <Fact>
    Public Sub SignatureGoesIntoTheLoadedFile()
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N"))
        Dim Loaded = IO.Path.Combine(Folder, "Signed.csv")
        IO.Directory.CreateDirectory(Folder)
        IO.File.WriteAllLines(Loaded, {"Date,Time,PV1,* Data Log Notes", "01-02-2024,10:00:00,72.5,", ",,,End of Datalog File"})
        MainStartup.DataLogSettings1.DataFileFolderPath = IO.Path.Combine(Folder, "Logs")
        MainStartup.DataLogSettings1.EncryptCkBx = False
        MainStartup.Menus.DigitalSigCkBx = True
        MainStartup.ControlMain1.Name = "ControlMain1"
        MainStartup.ControlMain1.BackupPath = "None"
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Dim Signer As New Timer With {.Interval = 300}
        AddHandler Signer.Tick, Sub()
                                    For Each Open In Application.OpenForms.OfType(Of ElectronicSignature).ToArray()
                                        Open.DialogResult = DialogResult.OK
                                    Next
                                End Sub
        Try
            MainStartup.ControlMain1.ViewDataLogMenuItem.PerformClick()
            ExternalsTests.AnswerFileDialog(Loaded, "Open")
            Forms.IViewData1.LoadDataBtn.PerformClick()
            Signer.Start()
            Forms.IViewData1.SignBtn.PerformClick()
            Assert.Contains("End of Digital Signature", IO.File.ReadAllText(Loaded))
        Finally
            Signer.Stop() : Closer.Stop()
            MainStartup.Menus.DigitalSigCkBx = False
            Forms.IViewData1.Close()
            IO.Directory.Delete(Folder, True)
            IO.File.Delete(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Signed Data Log Files\Signed_csv_signed.xml"))
        End Try
    End Sub

    ''' <summary>A station's data-log settings file that doesn't parse is not left open, and so locked, by the failed read.</summary>
    <Fact>
    Public Sub UnreadableLogSettingsFileIsNotLeftLocked()
        Dim Saved = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\DataLogSettings49.XML")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Saved))
        IO.File.WriteAllText(Saved, "<DataLogSettings><DateFormat>")
        Try
            Assert.ThrowsAny(Of Exception)(Sub() GetDataLogSettings.Readfile(New DataLogSettings, "DataLogSettings49.XML"))
            Using Stream As New IO.FileStream(Saved, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None)
            End Using
        Finally
            IO.File.Delete(Saved)
        End Try
    End Sub

    ''' <summary>A log decrypted to a path that can't be opened (a folder) gets the password message; no error escapes.</summary>
    <Fact>
    Public Sub DecryptingToAPathThatCannotBeOpenedShowsAMessage()
        Dim InStream As IO.FileStream = Nothing, OutStream As IO.FileStream = Nothing
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Global.Profile.Utility.Security.AuditEncryptOrDecryptFile(IO.Path.GetTempFileName(), IO.Path.GetTempPath(), Key.CreateKey("pw"), IVector.CreateIV("pw"), Global.Profile.Utility.Security.CryptoAction.ActionDecrypt, InStream, OutStream)
        Finally
            Closer.Stop()
        End Try
        Assert.False(InStream.CanRead)
    End Sub

    ''' <summary>
    ''' A profile auto-started with "Start/Stop with profile" starts station 1's log on reaching step
    ''' 2: the file is named in the log folder, the header built and the timer runs.
    ''' </summary>
    <Fact>
    Public Sub AutoStartedProfileStartsTheLogAtStep2()
        Dim Panel = MainStartup.ControlMain1
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N"))
        MainStartup.DataLogSettings1.DataFileFolderPath = Folder
        MainStartup.DataLogSettings1.DataLogProfCkBx = True
        MainStartup.DataLogSettings1.EncryptCkBx = False
        MainStartup.DataLogSettings1.DateFormat = "MM/dd/yyyy"
        Panel.Name = "ControlMain1"
        Panel.StepNumber.Text = "1"
        Panel.EnableLbl.Text = "OFF"
        Panel.DataLogFile = ""
        Panel.AutoStartStep = True
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Panel.StepNumber.Text = "2"
            Assert.True(Panel.DataTimer.Enabled)
            Assert.StartsWith(Folder, Panel.DataLogFile)
            Assert.Equal(" ON ", Panel.EnableLbl.Text)
        Finally
            Panel.DataTimer.Enabled = False
            MainStartup.DataLogSettings1.DataLogProfCkBx = False
            Closer.Stop()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    ''' <summary>Builds the header and one row for a new panel showing 72.5 F; gives the row's field under Column.</summary>
    Private Shared Function FieldUnder(Column As String, Settings As DataLogSettings, Setup As SetupInfo) As String
        Dim Panel As New Main1
        Panel.EnableLbl.Text = "OFF"
        Panel.ZoneValue1.Text = "72.5 F"
        Settings.DateFormat = "MM/dd/yyyy"
        Setup.LoopUnits1 = "F"
        Setup.BandHigh = "5"
        Assert.True(Build.HeaderRow(Panel, Settings, Nothing, Nothing, Setup, Nothing))
        Build.DataRow(Panel, Settings, Setup, Nothing, Nothing)
        Return Panel.DataRow.Split(","c)(Array.IndexOf(Panel.HeaderRow.Split(","c), Column))
    End Function

    ''' <summary>Loop 1's process value on channel 1 without cascade is logged under its header, and the tolerance after it stays in place.</summary>
    <Fact>
    Public Sub OuterProcessValueOnChannel1IsLoggedUnderItsHeader()
        Dim Settings As New DataLogSettings With {.ZoneOuterCkBx1 = True, .HighTolCkBx1 = True}
        Dim Setup As New SetupInfo With {.F4ChannelNumber = 1, .ZoneName1 = "Chamber"}
        Assert.Equal("72.5", FieldUnder("Chamber Process Value (F)", Settings, Setup))
        Assert.Equal("5", FieldUnder("* High Tolerance 1", Settings, Setup))
    End Sub

    ''' <summary>With profiles not used, the Active Profile column still gets a field, so the tolerance after it stays in place.</summary>
    <Fact>
    Public Sub ActiveProfileWithoutProfilesKeepsTheToleranceUnderItsHeader()
        Dim Settings As New DataLogSettings With {.ActiveProfileCkBx = True, .HighTolCkBx1 = True}
        Assert.Equal("5", FieldUnder("* High Tolerance 1", Settings, New SetupInfo With {.ProfileUsed = False}))
    End Sub

End Class

''' <summary>
''' A start on the device stand-in, in a process of its own (test.sh runs each class alone): the start
''' loads station 1's shared panel and settings, which DataLogTests set up by hand.
''' </summary>
Public Class DataLogRestartTests
    Implements IClassFixture(Of ModbusDeviceFixture)

    ''' <summary>
    ''' A station whose Data Log Setup was saved with the interval left empty finishes its Load at the
    ''' next start (the empty interval keeps the timer's 5 s), so a profile-driven log starts at Running.
    ''' </summary>
    <Fact>
    Public Sub RestartWithAnEmptyLogIntervalStartsTheLogWithTheProfile()
        Dim Folder = IO.Path.Combine(IO.Path.GetTempPath(), "DataLogTests" & Guid.NewGuid().ToString("N"))
        StartupTests.ClearSavedControllers()
        StartupTests.SaveController()
        Dim Saved As New DataLogSettings With {.LogIntervalValue = "", .DataLogProfCkBx = True, .DataFileFolderPath = Folder, .DateFormat = "MM/dd/yyyy"}
        Assert.True(XmlFileHelper.SaveXML(IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\DataLogSettings1.XML"), Saved, GetType(DataLogSettings)))
        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Dim Panel = MainStartup.ControlMain1
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Main.Show()
        Dim Deadline = DateTime.Now.AddSeconds(10)
        Do Until Panel.Isloaded Or DateTime.Now > Deadline : Application.DoEvents() : Loop
        Try
            Panel.ProfileStatusValue1.Text = "Running"
            Assert.True(Panel.DataTimer.Enabled)
            Assert.Equal(5000, Panel.DataTimer.Interval)
        Finally
            Panel.DataTimer.Enabled = False : Panel.ChartTimer.Enabled = False : Panel.Isloaded = False
            Closer.Stop()
            MainStartup.DataLogSettings1.DataLogProfCkBx = False
            If Main.MainTab.TabCount > 1 Then Main.MainTab.TabPages(1).Controls.Clear()
            Main.Close()
            StartupTests.ClearSavedControllers()
            If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        End Try
    End Sub

End Class
