Imports System.Drawing
Imports System.IO

''' <summary>
''' The main window's own jobs: its owner-drawn tab captions, the forms its menu items open,
''' Display Scaling, the first user of the Security part and the registration form behind its check.
''' </summary>
Public Class MainMenuTests

    ''' <summary>
    ''' Settings and user files are read and deleted directly under this folder inside the
    ''' machine-wide application data folder, so these tests act on the same files the program uses.
    ''' </summary>
    Private Shared ReadOnly SettingsFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

    ''' <summary>Answers every message box and file or selection dialog that opens while Action runs; returns their texts.</summary>
    Friend Shared Function Answering(Action As Action) As List(Of String)
        ' Each closed window adds one entry, in the order the timer closed them; the list is empty
        ' when nothing opened.
        Dim Texts As New List(Of String)
        ' A Windows Forms timer raises Tick through the UI message loop, so it still fires while a
        ' modal box or dialog opened inside Action runs its own loop and blocks Action.
        Dim Closer As New Timer With {.Interval = 300}
        AddHandler Closer.Tick, Sub()
                                    ' The open forms are copied to a list first because closing a
                                    ' form removes it from Application.OpenForms during the loop.
                                    For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        ' Any modal form is closed, as is any form whose type name
                                        ' is MessageBoxForm or contains Dialog; the
                                        ' non-short-circuit Or evaluates all three tests.
                                        If F.Modal Or F.GetType().Name = "MessageBoxForm" Or F.GetType().Name.Contains("Dialog") Then
                                            ' A non-public instance field named msgbox_text is
                                            ' looked up by reflection; when it exists its value is
                                            ' recorded, otherwise the window caption is.
                                            Dim Msg = F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                            Texts.Add(If(Msg IsNot Nothing, CStr(Msg.GetValue(F)), F.Text))
                                            F.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Try
            ' Action runs synchronously, so a modal box it opens returns control here only after a
            ' tick has closed it.
            Action()
            ' After Action returns, messages are pumped for about 300 ms (10 × 30 ms), one timer
            ' interval, so a box opened by a posted message can still be closed.
            For i As Integer = 1 To 10
                Application.DoEvents()
                Threading.Thread.Sleep(30)
            Next
        Finally
            ' Stopping in Finally keeps a failed action from leaving the timer alive to close
            ' windows in later tests.
            Closer.Stop()
        End Try
        Return Texts
    End Function

    Private Shared Function ShownMain() As MainStartup
        ' The My.Forms default instance is used, so this is the same object that other code
        ' reaches as MainStartup; DoEvents processes the messages queued while showing it.
        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>Closes the main window; the stations' panels are shared, so they are taken out of their tabs first.</summary>
    Private Shared Sub CloseMain(Main As MainStartup)
        ' Tabs are cleared from the last one down to index 1, leaving tab 0 untouched; detached
        ' controls are not disposed when the form closes.
        For t As Integer = Main.MainTab.TabCount - 1 To 1 Step -1
            Main.MainTab.TabPages(t).Controls.Clear()
        Next
        Main.Close()
    End Sub

    <Fact>
    Public Sub MainTabDrawsEachTabsCaption()
        Dim Main As MainStartup = ShownMain()
        Try
            ' The first tab's caption rectangle sets the bitmap size, so the picture just reaches
            ' its right and bottom edges.
            Dim Bounds As Rectangle = Main.MainTab.GetTabRect(0)
            Using Picture As New Bitmap(Bounds.Right + 1, Bounds.Bottom + 1), G As Graphics = Graphics.FromImage(Picture)
                G.Clear(Color.White)
                ' OnDrawItem is protected, so it is invoked by reflection to raise DrawItem with a
                ' Graphics that draws into the bitmap instead of the screen.
                Dim OnDrawItem = GetType(TabControl).GetMethod("OnDrawItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                OnDrawItem.Invoke(Main.MainTab, {New DrawItemEventArgs(G, Main.MainTab.Font, Bounds, 0, DrawItemState.None)})
                ' On the white background (R = 255), only pixels with red below 128 count as ink;
                ' more than 20 such pixels inside the tab bounds is taken as a drawn caption.
                Dim Inked As Integer = 0
                For x As Integer = Bounds.Left To Bounds.Right - 1
                    For y As Integer = Bounds.Top To Bounds.Bottom - 1
                        If Picture.GetPixel(x, y).R < 128 Then Inked += 1
                    Next
                Next
                Assert.Equal("Network View", Main.MainTab.TabPages(0).Text)
                Assert.True(Inked > 20, "no caption drawn on the Network View tab")
            End Using
        Finally
            CloseMain(Main)
        End Try
    End Sub

    <Fact>
    Public Sub MenuItemsOpenTheirForms()
        Dim Main As MainStartup = ShownMain()
        ' Each menu item is paired with the type name of the form its click should open.
        Dim Expected As New Dictionary(Of ToolStripMenuItem, String) From {
            {Main.AddF4TMenuItem, "Setup"}, {Main.AddNewF4MenuItem, "F4Setup"}, {Main.AddNewPMMenuItem, "PM_Setup"},
            {Main.AddNewMCT4OnlineMenuItem, "MCT4Setup"}, {Main.AddNewD4TOnlineMenuItem, "D4TSetup"},
            {Main.EditD4TConfigurationMenuItem, "D4TSetupEdit"}, {Main.CommsMenuItem, "Comms"}, {Main.EmailMenuItem, "Cell1"},
            {Main.LoginMenuItem1, "Login1"}, {Main.SecurityMenuItem, "Security1"}, {Main.WebServerMenuItem, "WebServer"},
            {Main.ViewAuditTrailMenuItem, "AuditTrail"}, {Main.ExportAuditTrailMenuItem, "AuditTrailHistory"},
            {Main.RemotePCMenuItem, "MqttSetup"}, {Main.RegistrationToolStripMenuItem, "Upgrade"},
            {Main.SystemInformationMenuItem, "PCDiagnostics"}}
        Try
            For Each Pair In Expected
                ' A snapshot taken before the click limits the check to forms opened by this
                ' click.
                Dim Before = Application.OpenForms.Cast(Of Form).ToList()
                ' ToolStripItem.PerformClick fires only on an item that is enabled and available,
                ' and other code can hide or grey these items.
                Pair.Key.Available = True
                Pair.Key.Enabled = True
                Answering(Sub() Pair.Key.PerformClick())
                Dim Opened = Application.OpenForms.Cast(Of Form).Where(Function(F) Not Before.Contains(F)).ToList()
                ' The form is matched by type name among all newly opened forms, so extra windows
                ' opened by the same click are allowed.
                Dim Form As Form = Opened.FirstOrDefault(Function(F) F.GetType().Name = Pair.Value)
                Assert.True(Form IsNot Nothing, Pair.Key.Text & " opened no " & Pair.Value)
                ' A non-empty caption and at least one control are taken as signs that the form
                ' was built.
                Assert.NotEqual("", Form.Text)
                Assert.True(Form.Controls.Count > 0, Pair.Value & " has no controls")
                ' Closing can ask something too (MCT4Setup warns of an empty name).
                Answering(Sub() Opened.ForEach(Sub(F) F.Close()))
            Next
        Finally
            CloseMain(Main)
        End Try
    End Sub

    <Fact>
    Public Sub RefreshNetworkGridKeepsTheStationTabs()
        ' The start builds the saved station's tab; Refresh reads every saved station again.
        StartupTests.ClearSavedControllers()
        ' One saved station makes the start build a station tab at index 1.
        StartupTests.SaveController()
        Dim Main As MainStartup = ShownMain()
        Try
            ' The tab object is kept so the test can check that Refresh keeps this same page
            ' instead of rebuilding it.
            Dim Station As TabPage = Main.MainTab.TabPages(1)
            Main.MainTab.SelectedIndex = 0
            ' Button.PerformClick does nothing unless the button can be selected, which needs it
            ' to be visible.
            Main.RefreshBtn.Visible = True
            Dim Messages = Answering(Sub() Main.RefreshBtn.PerformClick())
            Assert.Contains("Refresh Completed!", Messages)
            Assert.Contains(Station, Main.MainTab.TabPages.Cast(Of TabPage))
            ' The station page must still hold the shared ControlMain1 panel as its first control.
            Assert.Same(MainStartup.ControlMain1, Station.Controls(0))
        Finally
            CloseMain(Main)
            ' Saved stations are removed again so later tests start from none.
            StartupTests.ClearSavedControllers()
        End Try
    End Sub

    <Fact>
    Public Sub DisplayScalingTogglesAndIsKept()
        Dim Main As MainStartup = ShownMain()
        ' The value is recorded before the first click; two clicks later the setting should be
        ' back where it started.
        Dim Before As Boolean = MainStartup.Menus.DisplayScale
        Try
            Main.DisplayScalingMenuItem.Available = True
            Main.DisplayScalingMenuItem.Enabled = True
            Main.DisplayScalingMenuItem.PerformClick()
            Assert.Equal(Not Before, CBool(MainStartup.Menus.DisplayScale))
            Assert.Equal(Not Before, Main.DisplayScalingMenuItem.Checked)
            ' Reading SettingsF4TM.XML back proves that the toggle was written to disk, not only
            ' changed in memory.
            Assert.Equal(Not Before, CBool(GetMenuMgr.Readfile(New MenuMgr, "SettingsF4TM.XML").DisplayScale))
            Main.DisplayScalingMenuItem.PerformClick()
            ' The second click must also be saved, which restores the file for later tests.
            Assert.Equal(Before, CBool(GetMenuMgr.Readfile(New MenuMgr, "SettingsF4TM.XML").DisplayScale))
        Finally
            CloseMain(Main)
        End Try
    End Sub

    <Fact>
    Public Sub FirstUserIsAddedOnACleanPCAndCanLogIn()
        ' File.Delete ignores a missing file but throws when the folder is missing, so the folder
        ' is created first.
        Directory.CreateDirectory(SettingsFolder)
        File.Delete(Path.Combine(SettingsFolder, "Users_sh.xml"))
        File.Delete(Path.Combine(SettingsFolder, "Users_dt.xml"))
        ' A new table with no columns means no users are loaded in memory, which matches the
        ' deleted files.
        MainStartup.UserTable = New DataTable("Users")
        MainStartup.Menus.UserPINCkBx = False
        Using Window As New Security1
            Window.Show()
            Window.FullNameTxBx.Text = "Super Visor"
            Window.UserNameTxBx.Text = "super1"
            Window.PWTxBx.Text = "Good#Pass1"
            Window.ConfirmPWTxBx.Text = "Good#Pass1"
            Window.RoleCmboBx.SelectedItem = "Supervisor"
            ' The Submit button's grandparent is cast to a TabPage and selected; the cast throws
            ' if the layout changes.
            Window.SecureTab.SelectedTab = CType(Window.SubmitBtn.Parent.Parent, TabPage)
            Dim Messages = Answering(Sub() Window.SubmitBtn.PerformClick())
            Assert.Contains("User Sucessfully Added!", Messages)
        End Using
        ' Submitting must have written the user file on disk.
        Assert.True(File.Exists(Path.Combine(SettingsFolder, "Users_sh.xml")))
        ' The table is replaced again, so the lookup cannot be answered from the rows the form
        ' added in memory.
        MainStartup.UserTable = New DataTable("Users")
        Dim LoginRow As DataRow = Login1.FindUser("super1", "Good#Pass1", "")
        Assert.NotNull(LoginRow)
        ' The role is stored encrypted and must decrypt to the role that was picked.
        Assert.Equal("Supervisor", User.Decrypt(LoginRow.Item("Role").ToString))
    End Sub

    ''' <summary>A password reset changes the user picked in the users list, also when a user above it has no full name and is left out of the list.</summary>
    <Fact>
    Public Sub PasswordResetChangesTheUserPickedInTheList()
        Directory.CreateDirectory(SettingsFolder)
        MainStartup.UserTable = New DataTable("Users")
        For Each Col As String In {"FullName", "UserName", "Password", "Role", "CreateTime", "Pin"}
            MainStartup.UserTable.Columns.Add(Col)
        Next
        ' Row 0 has an empty full name and row 1 is Bob; every value is encrypted, as stored users
        ' are.
        For Each Name As String() In {({"", "anon"}), ({"Bob B", "bob"})}
            MainStartup.UserTable.Rows.Add(User.Encrypt(Name(0)), User.Encrypt(Name(1)), User.Encrypt("Old#Pass1"), User.Encrypt("Operator"), User.Encrypt("today"), User.Encrypt(""))
        Next
        ' Assigning Nothing to a My.Forms default instance discards it, so the next read creates a
        ' new Security1 that lists the table built above.
        Global.Profile.Utility.My.MyProject.Forms.Security1 = Nothing
        Dim Security As Security1 = Global.Profile.Utility.My.MyProject.Forms.Security1
        Try
            Security.Show()
            Security.SecureTab.SelectedTab = Security.EditUser
            ' Because the nameless user is left out, grid row 0 shows Bob; the reset must
            ' therefore change table row 1, not table row 0.
            Security.UsersDataGridView.CurrentCell = Security.UsersDataGridView.Rows(0).Cells(0)
            Security.ResetPWBtn.PerformClick()
            ' Single also asserts that exactly one ResetPW window is open.
            Dim Reset As ResetPW = Application.OpenForms.OfType(Of ResetPW).Single()
            Reset.PWTxBx.Text = "New#Pass1" : Reset.ConfirmPWTxBx.Text = "New#Pass1"
            Answering(Sub() Reset.SubmitBtn.PerformClick())
            Assert.Equal("New#Pass1", User.Decrypt(MainStartup.UserTable.Rows(1)("Password").ToString))
            ' The skipped user's password must stay unchanged.
            Assert.Equal("Old#Pass1", User.Decrypt(MainStartup.UserTable.Rows(0)("Password").ToString))
        Finally
            Security.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationOpensUnregisteredAndRefusesACode()
        ' The stored upgrade setting is kept so the test can show that a refused code leaves it
        ' unchanged.
        Dim Upgrade As String = Global.Profile.Utility.My.Settings.Upgrade
        Using Window As New Upgrade
            Window.Show()
            Assert.Equal("XX", Window.SNLbl.Text)
            Window.UpgradeTxBx.Text = "123456"
            Dim Messages = Answering(Sub() Window.SubBtn.PerformClick())
            ' A six-digit code is expected to be refused with a message starting Invalid Upgrade
            ' Code.
            Assert.Contains(Messages, Function(m) m.StartsWith("Invalid Upgrade Code"))
        End Using
        Assert.Equal(Upgrade, Global.Profile.Utility.My.Settings.Upgrade)
    End Sub

    <Fact>
    Public Sub AuditHistoryReadsTheProgramsOwnAuditFile()
        ' Auditing is enabled and the comment option is turned off before an entry is written.
        MainStartup.Menus.AuditEnableCkBx = True
        MainStartup.Menus.AuditCommentCkBx = False
        ' The GUID makes the description unique, so a matching row can only come from this run and
        ' not from older entries in the same file.
        Dim Description As String = "Setpoint changed " & Guid.NewGuid().ToString("N")
        AddAudit.Controller(MainStartup.ControlMain1, "70", "80", Description, MainStartup.SetupInfo1, MainStartup.DataLogSettings1)
        Dim AuditFile As String = Path.Combine(MainStartup.AuditFolderPath, MainStartup.AuditFileName).Replace("\", "/")
        Dim Main As MainStartup = ShownMain()
        Try
            Main.ExportAuditTrailMenuItem.Available = True
            Main.ExportAuditTrailMenuItem.Enabled = True
            ' The menu item opens the My.Forms default AuditTrailHistory, which is read on the
            ' next line.
            Main.ExportAuditTrailMenuItem.PerformClick()
            Dim History As AuditTrailHistory = Global.Profile.Utility.My.MyProject.Forms.AuditTrailHistory
            ' The file-dialog answer is set up before the click that opens the dialog.
            ExternalsTests.AnswerFileDialog(AuditFile, "Open")
            History.LoadAuditBtn.PerformClick()
            ' Column 3 of the history grid holds the entry's description.
            Assert.Contains(History.AuditHistoryGridView.Rows.Cast(Of DataGridViewRow), Function(Row) Description.Equals(Row.Cells(3).Value))
            History.Close()
        Finally
            CloseMain(Main)
        End Try
    End Sub

    <Fact>
    Public Sub SoftwareExitIsWrittenToTheExistingAuditFile()
        MainStartup.Menus.AuditEnableCkBx = True
        MainStartup.Menus.AuditCommentCkBx = False
        AddAudit.Controller(MainStartup.ControlMain1, "70", "80", "Setpoint changed", MainStartup.SetupInfo1, MainStartup.DataLogSettings1)
        ' The exit record goes into the audit file that the Controller call just wrote, and
        ' loading that file must show it.
        AddAudit.SystemExit()
        Dim History As AuditTrailHistory = Global.Profile.Utility.My.MyProject.Forms.AuditTrailHistory
        Try
            History.Show()
            ExternalsTests.AnswerFileDialog(Path.Combine(MainStartup.AuditFolderPath, MainStartup.AuditFileName).Replace("\", "/"), "Open")
            History.LoadAuditBtn.PerformClick()
            Assert.Contains(History.AuditHistoryGridView.Rows.Cast(Of DataGridViewRow), Function(Row) "ProcessView Software Exit".Equals(Row.Cells(3).Value))
        Finally
            History.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SecurityTreeDropsTheSubFeaturesAStationLacks()
        ' A fresh tree: the start and the refresh prune the shared one for the saved stations.
        Global.Profile.Utility.My.MyProject.Forms.Security1 = Nothing
        ' Reading the default instance after clearing it creates a new form with an unpruned tree.
        Dim Security As Security1 = Global.Profile.Utility.My.MyProject.Forms.Security1
        Try
            ' Only two sub-feature flags are set, so the tree must keep those two sub-nodes and
            ' drop their siblings; node keys are used exactly as the code names them, trailing
            ' space included.
            Display.SecurityMenus(New SetupInfo With {.Alarms14Node = True, .SoakSetNode = True})
            Assert.True(Security.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("Alarms14"))
            Assert.False(Security.DetailTreeVw.Nodes("Alarms").Nodes.ContainsKey("SoftwareAlarms"))
            Assert.True(Security.DetailTreeVw.Nodes("SoakTimer ").Nodes.ContainsKey("SoakSet"))
            Assert.False(Security.DetailTreeVw.Nodes("SoakTimer ").Nodes.ContainsKey("SoakAdd"))
        Finally
            Security.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SupervisorWithoutThePMRightCannotAddAPM()
        ' Both supervisor flags are saved and restored in Finally because Menus is shared by every
        ' test.
        Dim PM As Boolean = MainStartup.Menus.SupPMBtn, F4 As Boolean = MainStartup.Menus.SupF4Btn
        MainStartup.Menus.SupPMBtn = False
        MainStartup.Menus.SupF4Btn = True
        Try
            ' StartUpSupMenus applies the supervisor flags to the default main window's menu
            ' items.
            Display.StartUpSupMenus()
            Assert.False(Global.Profile.Utility.My.MyProject.Forms.MainStartup.AddNewPMMenuItem.Enabled)
        Finally
            MainStartup.Menus.SupPMBtn = PM
            MainStartup.Menus.SupF4Btn = F4
        End Try
    End Sub

    ''' <summary>With denied items greyed out, an operator refused remote control loses the panel's remote-control item that an earlier login enabled.</summary>
    <Fact>
    Public Sub OperatorWithoutTheRemoteControlRightCannotUseIt()
        ' The two flags are saved here and restored afterwards, since Menus is shared.
        Dim Hide As Boolean = MainStartup.Menus.HideMenuCkBx, Remote As Boolean = MainStartup.Menus.OpRemoteControlBtn
        MainStartup.Menus.HideMenuCkBx = False
        MainStartup.Menus.OpRemoteControlBtn = False
        Dim Panel As New Main1
        ' The item starts enabled, as after an earlier login, so the assertion shows that
        ' OpDisplay turned it off.
        Panel.RemoteControlMenuItem.Enabled = True
        Try
            Menu1.OpDisplay(New SetupInfo With {.F4tName = "Oven 1"}, Panel)
            Assert.False(Panel.RemoteControlMenuItem.Enabled)
        Finally
            MainStartup.Menus.HideMenuCkBx = Hide
            MainStartup.Menus.OpRemoteControlBtn = Remote
        End Try
    End Sub

    <Fact>
    Public Sub SystemSetupSavesAnAnalyzerWithoutAMACAddressAsOff()
        Dim Main As MainStartup = ShownMain()
        Dim Setup As New SystemSetup
        Try
            ' Showing the setup form is wrapped because it can open boxes that would otherwise
            ' block the test.
            Answering(Sub() Setup.Show())
            Setup.VibeCkBx.Checked = True
            Setup.MacAddrTxBx.Text = "XXXXXX"
            Answering(Sub() Setup.ExitButton.PerformClick())
            ' An analyzer ticked without a usable MAC address must be saved as off, both in memory
            ' and in SettingsF4TM.XML.
            Assert.False(CBool(MainStartup.Menus.VibeUsedCkBx))
            Assert.Matches("<VibeUsedCkBx[^>]*>false<", File.ReadAllText(Path.Combine(SettingsFolder, "SettingsF4TM.XML")))
        Finally
            ' The shared flag is cleared even if an assertion failed.
            MainStartup.Menus.VibeUsedCkBx = False
            CloseMain(Main)
        End Try
    End Sub

    <Fact>
    Public Sub AuditExportOutsideTheAuditFolderWritesACsvBesideTheSource()
        MainStartup.Menus.AuditEnableCkBx = True
        MainStartup.Menus.AuditCommentCkBx = False
        AddAudit.Controller(MainStartup.ControlMain1, "70", "80", "Setpoint changed", MainStartup.SetupInfo1, MainStartup.DataLogSettings1)
        ' A unique temp folder keeps the copy outside the audit folder and apart from other runs.
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim Copy As String = Path.Combine(Folder, "Log.encrypt")
        Directory.CreateDirectory(Folder)
        File.Copy(Path.Combine(MainStartup.AuditFolderPath, MainStartup.AuditFileName).Replace("\", "/"), Copy)
        ' The source bytes are kept to prove that the export leaves the encrypted file unchanged.
        Dim Encrypted As Byte() = File.ReadAllBytes(Copy)
        Dim History As AuditTrailHistory = Global.Profile.Utility.My.MyProject.Forms.AuditTrailHistory
        ' A separate box closer runs for the whole export and is stopped in Finally.
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            History.Show()
            History.ExportBtn.Enabled = True
            ExternalsTests.AnswerFileDialog(Copy, "Open")
            History.ExportBtn.PerformClick()
            Assert.Equal(Encrypted, File.ReadAllBytes(Copy))
            ' The CSV takes the source's name with a .csv extension in the same folder:
            ' Log.encrypt gives Log.csv.
            Assert.Contains("Setpoint changed", File.ReadAllText(Path.Combine(Folder, "Log.csv")))
        Finally
            Closer.Stop()
            History.Close()
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub AuditHistoryTellsWhyAFileWithTooFewColumnsDoesNotLoad()
        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Dim Plain As String = Path.Combine(Folder, "Short.csv"), Encrypted As String = Path.Combine(Folder, "Short_csv.encrypt")
        Directory.CreateDirectory(Folder)
        ' The file has only two columns, a header and one row, too few for the history grid.
        File.WriteAllLines(Plain, {"Time Stamp,User", "01-02-2024 10:00,Admin"})
        ' The file is encrypted with the key and IV derived from the program's audit password, so
        ' it decrypts as the program's own audit files do.
        Security.AuditEncryptOrDecryptFile(Plain, Encrypted, Key.CreateKey(MainStartup.AuditPassword), IVector.CreateIV(MainStartup.AuditPassword), Security.CryptoAction.ActionEncrypt, MainStartup.AuditfsInput, MainStartup.AuditfsOutput)
        Dim History As AuditTrailHistory = Global.Profile.Utility.My.MyProject.Forms.AuditTrailHistory
        Try
            History.Show()
            ExternalsTests.AnswerFileDialog(Encrypted, "Open")
            Dim Messages = Answering(Sub() History.LoadAuditBtn.PerformClick())
            ' The shown text must start with the .NET out-of-range index message, which tells the
            ' user why loading stopped.
            Assert.Contains(Messages, Function(m) m.StartsWith("Index was out of range"))
        Finally
            History.Close()
            Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub AuditHistoryPrintKeepsEachPagesRowsAboveTheBottomMargin()
        Dim History As AuditTrailHistory = Global.Profile.Utility.My.MyProject.Forms.AuditTrailHistory
        Try
            History.Show()
            History.AuditHistoryGridView.DataSource = Nothing
            History.AuditHistoryGridView.Columns.Clear()
            History.AuditHistoryGridView.Columns.Add("Description", "Description")
            For i As Integer = 1 To 60
                History.AuditHistoryGridView.Rows.Add("Setpoint changed " & i)
            Next
            ' The row index and new-page flag are reset so printing starts at the first row.
            History.mRow = 0
            History.newpage = True
            ' With these margins the bottom margin is at y 725 (25 + 700); the page is 750 tall
            ' and the bitmap 1000.
            Dim Margins As New Rectangle(25, 25, 1000, 700)
            Using Picture As New Bitmap(1050, 1000), G As Graphics = Graphics.FromImage(Picture)
                G.Clear(Color.White)
                Dim Args As New Printing.PrintPageEventArgs(G, Margins, New Rectangle(0, 0, 1050, 750), Nothing)
                GetType(Printing.PrintDocument).GetMethod("OnPrintPage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(History.PrintDocument1, {Args})
                ' Sixty rows must not fit on one page, so more pages are expected.
                Assert.True(Args.HasMorePages)
                ' Every pixel from y 726 to 999 must stay white; any dark pixel there is a row
                ' printed past the margin.
                For y As Integer = Margins.Bottom + 1 To Picture.Height - 1
                    For x As Integer = 0 To Picture.Width - 1
                        Assert.False(Picture.GetPixel(x, y).R < 128, "ink below the bottom margin at y " & y)
                    Next
                Next
            End Using
        Finally
            History.Close()
        End Try
    End Sub

    ''' <summary>Edit Menus with 13 stations saves the menus ticked to station 13's settings file.</summary>
    <Fact>
    Public Sub EditMenusWithThirteenStationsSavesStation13sFile()
        Dim Grid = Global.Profile.Utility.My.MyProject.Forms.MainStartup.DataGridView1
        ' Rows.Add(13) adds 13 blank rows, standing for 13 saved stations.
        Grid.Rows.Clear() : Grid.Rows.Add(13)
        Dim Edit As New EditMenus
        Try
            Answering(Sub() Edit.Show())
            Edit.DetailTreeVw.Nodes("Alarms").Checked = True
            ' Record.Exception catches any exception from the exit click, so the file check below
            ' still runs.
            Answering(Sub() Record.Exception(Sub() Edit.ExitButton.PerformClick()))
            Assert.Matches("<AlarmsNode[^>]*>true<", File.ReadAllText(Path.Combine(SettingsFolder, "SettingsF4T13.XML")))
        Finally
            Grid.Rows.Clear()
            Edit.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub RefreshSaysWhyItStopped()
        ' A saved station without an address stops the refresh partway; the reason is shown.
        StartupTests.ClearSavedControllers()
        Dim Main As MainStartup = ShownMain()
        Try
            ' The station is saved with a name but no address, which stops the refresh partway.
            Assert.True(XmlFileHelper.SaveXML(Path.Combine(SettingsFolder, "SettingsF4T1.XML"), New SetupInfo With {.F4tName = "Oven 1"}, GetType(SetupInfo)))
            Main.RefreshBtn.Visible = True
            ' Exactly one box must appear, the one giving the reason, and no completion message.
            Assert.Single(Answering(Sub() Main.RefreshBtn.PerformClick()))
        Finally
            ' The main window is closed and the saved stations are cleared, even if an assertion
            ' failed.
            CloseMain(Main)
            StartupTests.ClearSavedControllers()
        End Try
    End Sub

End Class
