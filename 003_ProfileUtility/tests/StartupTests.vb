Imports System.IO

''' <summary>
''' The start (MainStartup's Load) on the program's own main window, the default instance that
''' My.Application shows: with a saved controller it builds the station's tab and grid row, and on
''' a clean machine the menus stay in their first-run, logged-out state.
''' </summary>
Public Class StartupTests

    Private Shared ReadOnly SettingsFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

    ''' <summary>Removes every saved controller and the flags an earlier start left set.</summary>
    Friend Shared Sub ClearSavedControllers()
        If Directory.Exists(SettingsFolder) Then
            For Each Saved As String In Directory.GetFiles(SettingsFolder, "*.XML")
                If Path.GetFileName(Saved).StartsWith("SettingsF4T") Or Path.GetFileName(Saved).StartsWith("DataLogSettings") Then File.Delete(Saved)
            Next
        End If
        For n As Integer = 1 To 50
            GetType(MainStartup).GetField("ControllerExists" & n).SetValue(Nothing, False)
            GetType(MainStartup).GetField("SetupInfo" & n).SetValue(Nothing, New SetupInfo())
        Next
    End Sub

    ''' <summary>Shows the program's main window, which runs its Load.</summary>
    Private Shared Function StartProgram() As MainStartup
        Dim Main As MainStartup = Global.Profile.Utility.My.MyProject.Forms.MainStartup
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    ''' <summary>Saves station 1, "Oven 1" at 127.0.0.1, as the setup file the start reads.</summary>
    Friend Shared Sub SaveController()
        Directory.CreateDirectory(SettingsFolder)
        Dim Saved As New SetupInfo()
        Saved.SaveFlag = GlobalVariables.Version
        Saved.F4tName = "Oven 1"
        Saved.F4tNumber = 1
        Saved.ComPort = 1
        Saved.F4TRowNumber = 0
        Saved.F4ChannelNumber = 0
        Saved.NetworkAddr = 1
        Saved.IPAddress = "127.0.0.1"
        Saved.ComPortArray(0) = 1
        Assert.True(XmlFileHelper.SaveXML(Path.Combine(SettingsFolder, "SettingsF4T1.XML"), Saved, GetType(SetupInfo)))
    End Sub

    <Fact>
    Public Sub StartWithSavedControllerBuildsItsTab()
        ClearSavedControllers()
        SaveController()
        Dim Main As MainStartup = StartProgram()
        Try
            Assert.True(MainStartup.ControllerExists1)
            Assert.Equal(2, Main.MainTab.TabCount)
            Assert.Equal("Oven 1", Main.MainTab.TabPages(1).Text)
            Assert.Same(MainStartup.ControlMain1, Main.MainTab.TabPages(1).Controls(0))
            Assert.Same(Main.MainTab.TabPages(1), Main.MainTab.SelectedTab)
            Assert.Equal("Oven 1", Main.DataGridView1.Rows(0).Cells("F4tName").Value)
            Assert.Equal("127.0.0.1", Main.DataGridView1.Rows(0).Cells("NetworkAddress").Value)
            Assert.Equal(CShort(127), Main.AxMbaxp1.IPAddr1)
            Assert.Equal(CShort(1), Main.AxMbaxp1.IPAddr4)
            ' Controllers exist but nobody is logged in: only Login (and Settings, File) stay enabled.
            Assert.True(Main.LoginMenuItem1.Enabled)
            Assert.False(Main.SecurityMenuItem.Enabled)
            Assert.False(Main.AddF4TMenuItem.Enabled)
            Assert.Equal("Current User: None", Main.UserLoginLbl.Text)
        Finally
            ' The station's panel is shared; it is taken out before the window closes and disposes its tabs.
            If Main.MainTab.TabCount > 1 Then Main.MainTab.TabPages(1).Controls.Clear()
            Main.Close()
            ClearSavedControllers()
        End Try
    End Sub

    ''' <summary>
    ''' A restart with three saved controllers of different kinds (an F4T, a legacy F4 over Ethernet
    ''' saved as "Server #: ip .ID:n", a PM), each in its own SettingsF4T&lt;n&gt;.XML as the add forms
    ''' write them: every one gets its grid row and keeps its port array, and the F4's link is set
    ''' to the address inside its text.
    ''' </summary>
    <Fact>
    Public Sub RestartWithSeveralSavedControllersGivesEachItsRowAndLink()
        ClearSavedControllers()
        Directory.CreateDirectory(SettingsFolder)
        Dim Kinds() As Integer = {0, 1, 10}
        Dim Addresses() As String = {"127.0.0.1", "Server #: 127.0.0.1 .ID:1", "127.0.0.1"}
        For k As Integer = 1 To 3
            Dim Saved As New SetupInfo()
            Saved.SaveFlag = GlobalVariables.Version
            Saved.F4tName = "Oven " & k
            Saved.F4tNumber = k : Saved.ComPort = k : Saved.ComPortNumber = k : Saved.F4TRowNumber = k - 1
            Saved.F4ChannelNumber = Kinds(k - 1)
            Saved.NetworkAddr = 1
            Saved.IPAddress = Addresses(k - 1)
            Saved.ComPortArray(0) = k
            Assert.True(XmlFileHelper.SaveXML(Path.Combine(SettingsFolder, "SettingsF4T" & k & ".XML"), Saved, GetType(SetupInfo)))
        Next

        Dim Main As MainStartup = StartProgram()
        Try
            For k As Integer = 1 To 3
                Assert.Equal("Oven " & k, Main.DataGridView1.Rows(k - 1).Cells("F4tName").Value)
                Assert.Equal(k, GetSetupInfo.ReadFile(New SetupInfo(), "SettingsF4T" & k & ".XML").ComPortArray(0))
            Next
            Assert.Equal(4, Main.MainTab.TabCount)
            Assert.Equal(CShort(127), Main.AxMbaxp2.IPAddr1)
            Assert.Equal(CShort(1), Main.AxMbaxp2.IPAddr4)
        Finally
            ' The stations' panels are shared; they are taken out before the window closes and disposes its tabs.
            For i As Integer = 1 To Main.MainTab.TabCount - 1
                Main.MainTab.TabPages(i).Controls.Clear()
            Next
            Main.Close()
            ClearSavedControllers()
        End Try
    End Sub

    ''' <summary>
    ''' Setup files saved for slots 10 and 26 are read into SetupInfo10 and SetupInfo26, and a
    ''' refresh flags the F4 in slot 26 (a "Server #:" address) as slot 26, not slot 2.
    ''' </summary>
    <Fact>
    Public Sub SavedSlots10And26AreReadIntoTheirOwnSlots()
        ClearSavedControllers()
        Dim Main As MainStartup = StartProgram()
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            For Each k As Integer In {10, 26}
                Dim Saved As New SetupInfo()
                Saved.SaveFlag = GlobalVariables.Version
                Saved.F4tName = "Oven " & k
                Saved.F4tNumber = k : Saved.ComPort = k : Saved.ComPortNumber = k
                Saved.F4ChannelNumber = If(k = 26, 1, 0)
                Saved.NetworkAddr = 1
                Saved.IPAddress = If(k = 26, "Server #: 127.0.0.1 .ID:1", "127.0.0.1")
                Assert.True(XmlFileHelper.SaveXML(Path.Combine(SettingsFolder, "SettingsF4T" & k & ".XML"), Saved, GetType(SetupInfo)))
            Next
            ReadSetup.InfoFile()
            Assert.Equal("Oven 10", MainStartup.SetupInfo10.F4tName)
            Main.RefreshBtn.Visible = True
            Main.RefreshBtn.PerformClick()
            Assert.True(MainStartup.ControllerExists26)
            Assert.False(MainStartup.ControllerExists2)
        Finally
            Closer.Stop()
            For i As Integer = Main.MainTab.TabCount - 1 To 1 Step -1
                Main.MainTab.TabPages(i).Controls.Clear()
            Next
            Main.Close()
            ClearSavedControllers()
        End Try
    End Sub

    <Fact>
    Public Sub StartOnCleanMachineLeavesMenusLoggedOut()
        ClearSavedControllers()
        Dim Main As MainStartup = StartProgram()
        Try
            Assert.Equal(1, Main.MainTab.TabCount)
            Assert.Equal("Current User: None", Main.UserLoginLbl.Text)
            Assert.False(MainStartup.UserLoggedInFlg)
            Assert.False(Main.LogoutMenuItem.Available)
            Assert.False(Main.SecurityMenuItem.Available)
            Assert.True(Main.AddF4TMenuItem.Available And Main.AddF4TMenuItem.Enabled)
            Assert.True(Main.FileMenuItem.Enabled)
            Assert.True(Main.ProgramTimer.Enabled)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AddF4TFormLoadsWithItsLoopsUsedSoZoneOneIsShown()
        ClearSavedControllers()
        Dim Main As MainStartup = StartProgram()
        Dim Form As Setup = Global.Profile.Utility.My.MyProject.Forms.Setup
        Try
            Form.Show()
            Application.DoEvents()
            ' Load runs to its end only when the scale boxes hold their items.
            Assert.True(Form.IsLoaded)
            Assert.Equal("Tenths", Form.InputScaleCmBx.Text)
            ' A one-loop F4T (part number digit "1") saved without changes shows zone 1.
            Dim Saved As New SetupInfo()
            Form.F4TConfig = "1"
            SetupExit2.Init(Saved, New Main1, Form)
            Assert.Equal("YES", Saved.ZoneButton1)
            Assert.Equal(CShort(0), Saved.ZoneLoopComboBox1)
            Assert.Equal("NO", Saved.ZoneButton2)
        Finally
            Form.Close()
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LogoutReturnsToLoggedOutMenus()
        ClearSavedControllers()
        Dim Main As MainStartup = StartProgram()
        Try
            MainStartup.UserLoggedInFlg = True
            Main.UserLoginLbl.Text = "Current User: tester"
            Main.LogoutMenuItem.Visible = True
            Main.LogoutMenuItem.Enabled = True
            Main.LogoutMenuItem.PerformClick()
            Assert.False(MainStartup.UserLoggedInFlg)
            Assert.True(MainStartup.UserLoggedOutFlg)
            Assert.Equal("Current User: None", Main.UserLoginLbl.Text)
            Assert.True(Main.LoginMenuItem1.Enabled)
            Assert.False(Main.SecurityMenuItem.Enabled)
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>Settings whose serialization fails partway, as with a member that can't be written.</summary>
    Public Class HalfWritable
        Public Property F4tName As String = "Oven 2"
        Public Property Broken As String
            Get
                Throw New NotSupportedException()
            End Get
            Set(value As String)
            End Set
        End Property
    End Class

    ''' <summary>A save that fails partway leaves the saved controller's file as it was.</summary>
    <Fact>
    Public Sub FailedSaveKeepsTheFileItWouldReplace()
        ClearSavedControllers()
        SaveController()
        Dim Saved As String = Path.Combine(SettingsFolder, "SettingsF4T1.XML")
        Dim Before As String = File.ReadAllText(Saved)
        Dim Closer = StationSetupHandlerTests.BoxCloser()
        Try
            Assert.False(XmlFileHelper.SaveXML(Saved, New HalfWritable, GetType(HalfWritable)))
            Assert.Equal(Before, File.ReadAllText(Saved))
        Finally
            Closer.Stop()
            ClearSavedControllers()
        End Try
    End Sub

    <Fact>
    Public Sub AddF4TStoresASwitchedOffLoopAsOff()
        Dim Saved As New SetupInfo()
        Using Form As New Setup With {.F4TConfig = "3"}
            Form.LPBtn1.Text = "YES" : Form.LPBtn2.Text = "NO" : Form.LPBtn3.Text = "NO"
            SetupExit2.Init(Saved, New Main1, Form)
        End Using
        Assert.Equal("NO", Saved.Loop2)
        Assert.Equal("NO", Saved.Loop3)
    End Sub

End Class
