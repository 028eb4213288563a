' Runs the main window. At start it loads the menu settings and up to fifty saved controllers,
' opens each controller's Modbus link, gives each one a tab and fills the network grid. The
' Refresh button later rereads the fifty settings files and rebuilds the grid, keeping the station
' tabs it already has. Per-station state lives in numbered shared fields (SetupInfo<n>,
' ControllerExists<n>, ControlMain<n>); the load reaches them by name through reflection, and the
' refresh reaches them through fifty written-out blocks. A timer logs out an idle user through the
' same handler as the Logout menu item, and the grid's Communications Enabled cell enables or
' disables the matching tab. The other handlers open setup, login, audit and help windows, and
' GotoNextControl steps a station number round a list that a zero ends.
Imports System.Net
Imports System.Security.Cryptography
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Nancy.Hosting.Self
Imports System.Net.Http
Imports Nancy.Json
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Xml
Imports MQTTnet
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True from the start of RefreshBtn_Click until its last step. It is public, so other code can
    ''' read it while a refresh is running.
    ''' </summary>
    Public RefreshFlag As Boolean
    ''' <summary>
    ''' When True, the next refresh ends without the "Refresh Completed!" message box and sets the
    ''' flag back to False, so each time it is set it silences one refresh.
    ''' </summary>
    Public AutoDetectFlag As Boolean
    ''' <summary>
    ''' Shared station number. A refresh leaves it at the highest-numbered settings file whose
    ''' address contains "Slave" or "Server". GotoNextControl advances whatever variable is passed
    ''' to it by reference.
    ''' </summary>
    Public Shared LastSerialComs As Integer
    ''' <summary>
    ''' While True, the Add menus for F4T/F4, PM and MCT4 controllers refuse and ask for a restart
    ''' instead of opening their setup windows.
    ''' </summary>
    Private RemoveFlag As Boolean
    Private Const MiniDumpWithProcessThreadData As Integer = &H20

    ''' <summary>
    ''' A refresh reruns the MQTT start only while this picture box is hidden.
    ''' </summary>
    Friend WithEvents ServerOffPxBx As PictureBox
    ''' <summary>
    ''' Tab 0 stays fixed; the tabs after it are the station tabs. A refresh lifts those off and
    ''' puts them back, and the grid's Enabled column finds them by their text.
    ''' </summary>
    Public WithEvents MainTab As TabControl

    ''' <summary>
    ''' Rereads every saved controller's settings file and rebuilds the network grid without
    ''' recreating the station tabs or their panels. The order matters: first the grid is emptied
    ''' and the station tabs are lifted off, then the fifty files are read, MQTT is restarted if
    ''' needed, and finally the tabs go back before Populate.GridView refills the grid.
    ''' </summary>
    Private Sub RefreshBtn_Click(sender As Object, e As EventArgs) Handles RefreshBtn.Click
        Try
            RefreshFlag = True
            ' The bar and its label appear before the slow file reads. Within this method the bar
            ' is set only to 10; it is neither moved on nor hidden again.
            DataViewProgressBar1.Visible = True
            ProgressBarLabel1.Visible = True
            DataViewProgressBar1.Value = 10
            ' Kept before the clear, because the row count is lost once the grid is emptied.
            TotalRowCount = DataGridView1.Rows.Count
            DataGridView1.Rows.Clear()
            Dim CounterI As Integer = 0
            ' CounterJ starts at the last tab index and falls by one with each removal.
            Dim CounterJ As Integer = MainTab.TabCount - 1
            ' The loop bound is evaluated once, before the first removal. With 4 tabs it runs
            ' three times, removing indices 3, 2 and 1, and tab 0 always stays. With a single tab
            ' it does not run at all.
            ' The stations' tabs (each holding its panel) are kept and put back before the grid is
            ' refilled.
            Dim StationTabs As New List(Of TabPage)
            For CounterI = 1 To MainTab.TabCount - 1
                ' Each removed tab is inserted at the front of the list, so after the loop the
                ' list holds tabs 1 to the last in their original order, and AddRange restores
                ' that order.
                StationTabs.Insert(0, MainTab.TabPages(CounterJ))
                ' Removal is by the page object at CounterJ. Working from the end means no
                ' remaining index shifts during the loop.
                MainTab.TabPages.Remove(MainTab.TabPages(CounterJ))
                CounterJ = CounterJ - 1
            Next
            ' The settings folder under the machine-wide application data folder. The file checks
            ' below add a backslash and the file name to it, while ReadFile is given only the file
            ' name.
            Dim filePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' Stations are numbered 1 to 50 by file name. A missing file skips that station
            ' entirely and leaves its SetupInfo and ControllerExists fields as they were.
            If File.Exists(filePath & "\SettingsF4T1.XML") Then
                ' The current SetupInfo1 is passed in, and the value returned replaces it.
                SetupInfo1 = GetSetupInfo.ReadFile(SetupInfo1, "SettingsF4T1.XML")
                ' String.Contains is ordinal and case-sensitive, so "slave" in lower case does not
                ' count. VB's Or evaluates both tests even when the first is True.
                If SetupInfo1.IPAddress.ToString.Contains("Slave") Or SetupInfo1.IPAddress.ToString.Contains("Server") Then
                    ' This flag is only ever set to True here. A station whose file no longer
                    ' names "Slave" or "Server" keeps whatever flag it had before the refresh.
                    ControllerExists1 = True
                    ' Each later matching file overwrites this value, so after all fifty blocks it
                    ' holds the highest matching number. With matches at 2 and 7 it ends as 7;
                    ' with no match it keeps its old value.
                    LastSerialComs = 1
                End If
                ' Called for every file that exists, whether it matched or not, in station order,
                ' so the last existing file's settings are applied last.
                Display.SecurityMenus(SetupInfo1)
            End If
            ' Each block from here to station 50 repeats the first with its own number in the file
            ' name, the field names and the LastSerialComs value. Any change to the rule must be
            ' made in all fifty.
            If File.Exists(filePath & "\SettingsF4T2.XML") Then
                SetupInfo2 = GetSetupInfo.ReadFile(SetupInfo2, "SettingsF4T2.XML")
                If SetupInfo2.IPAddress.ToString.Contains("Slave") Or SetupInfo2.IPAddress.ToString.Contains("Server") Then
                    ControllerExists2 = True
                    LastSerialComs = 2
                End If
                Display.SecurityMenus(SetupInfo2)
            End If
            If File.Exists(filePath & "\SettingsF4T3.XML") Then
                SetupInfo3 = GetSetupInfo.ReadFile(SetupInfo3, "SettingsF4T3.XML")
                If SetupInfo3.IPAddress.ToString.Contains("Slave") Or SetupInfo3.IPAddress.ToString.Contains("Server") Then
                    ControllerExists3 = True
                    LastSerialComs = 3
                End If
                Display.SecurityMenus(SetupInfo3)
            End If
            If File.Exists(filePath & "\SettingsF4T4.XML") Then
                SetupInfo4 = GetSetupInfo.ReadFile(SetupInfo4, "SettingsF4T4.XML")
                If SetupInfo4.IPAddress.ToString.Contains("Slave") Or SetupInfo4.IPAddress.ToString.Contains("Server") Then
                    ControllerExists4 = True
                    LastSerialComs = 4
                End If
                Display.SecurityMenus(SetupInfo4)
            End If
            If File.Exists(filePath & "\SettingsF4T5.XML") Then
                SetupInfo5 = GetSetupInfo.ReadFile(SetupInfo5, "SettingsF4T5.XML")
                If SetupInfo5.IPAddress.ToString.Contains("Slave") Or SetupInfo5.IPAddress.ToString.Contains("Server") Then
                    ControllerExists5 = True
                    LastSerialComs = 5
                End If
                Display.SecurityMenus(SetupInfo5)
            End If
            If File.Exists(filePath & "\SettingsF4T6.XML") Then
                SetupInfo6 = GetSetupInfo.ReadFile(SetupInfo6, "SettingsF4T6.XML")
                If SetupInfo6.IPAddress.ToString.Contains("Slave") Or SetupInfo6.IPAddress.ToString.Contains("Server") Then
                    ControllerExists6 = True
                    LastSerialComs = 6
                End If
                Display.SecurityMenus(SetupInfo6)
            End If
            If File.Exists(filePath & "\SettingsF4T7.XML") Then
                SetupInfo7 = GetSetupInfo.ReadFile(SetupInfo7, "SettingsF4T7.XML")
                If SetupInfo7.IPAddress.ToString.Contains("Slave") Or SetupInfo7.IPAddress.ToString.Contains("Server") Then
                    ControllerExists7 = True
                    LastSerialComs = 7
                End If
                Display.SecurityMenus(SetupInfo7)
            End If
            If File.Exists(filePath & "\SettingsF4T8.XML") Then
                SetupInfo8 = GetSetupInfo.ReadFile(SetupInfo8, "SettingsF4T8.XML")
                If SetupInfo8.IPAddress.ToString.Contains("Slave") Or SetupInfo8.IPAddress.ToString.Contains("Server") Then
                    ControllerExists8 = True
                    LastSerialComs = 8
                End If
                Display.SecurityMenus(SetupInfo8)
            End If
            If File.Exists(filePath & "\SettingsF4T9.XML") Then
                SetupInfo9 = GetSetupInfo.ReadFile(SetupInfo9, "SettingsF4T9.XML")
                If SetupInfo9.IPAddress.ToString.Contains("Slave") Or SetupInfo9.IPAddress.ToString.Contains("Server") Then
                    ControllerExists9 = True
                    LastSerialComs = 9
                End If
                Display.SecurityMenus(SetupInfo9)
            End If
            If File.Exists(filePath & "\SettingsF4T10.XML") Then
                SetupInfo10 = GetSetupInfo.ReadFile(SetupInfo10, "SettingsF4T10.XML")
                If SetupInfo10.IPAddress.ToString.Contains("Slave") Or SetupInfo10.IPAddress.ToString.Contains("Server") Then
                    ControllerExists10 = True
                    LastSerialComs = 10
                End If
                Display.SecurityMenus(SetupInfo10)
            End If
            If File.Exists(filePath & "\SettingsF4T11.XML") Then
                SetupInfo11 = GetSetupInfo.ReadFile(SetupInfo11, "SettingsF4T11.XML")
                If SetupInfo11.IPAddress.ToString.Contains("Slave") Or SetupInfo11.IPAddress.ToString.Contains("Server") Then
                    ControllerExists11 = True
                    LastSerialComs = 11
                End If
                Display.SecurityMenus(SetupInfo11)
            End If
            If File.Exists(filePath & "\SettingsF4T12.XML") Then
                SetupInfo12 = GetSetupInfo.ReadFile(SetupInfo12, "SettingsF4T12.XML")
                If SetupInfo12.IPAddress.ToString.Contains("Slave") Or SetupInfo12.IPAddress.ToString.Contains("Server") Then
                    ControllerExists12 = True
                    LastSerialComs = 12
                End If
                Display.SecurityMenus(SetupInfo12)
            End If
            If File.Exists(filePath & "\SettingsF4T13.XML") Then
                SetupInfo13 = GetSetupInfo.ReadFile(SetupInfo13, "SettingsF4T13.XML")
                If SetupInfo13.IPAddress.ToString.Contains("Slave") Or SetupInfo13.IPAddress.ToString.Contains("Server") Then
                    ControllerExists13 = True
                    LastSerialComs = 13
                End If
                Display.SecurityMenus(SetupInfo13)
            End If
            If File.Exists(filePath & "\SettingsF4T14.XML") Then
                SetupInfo14 = GetSetupInfo.ReadFile(SetupInfo14, "SettingsF4T14.XML")
                If SetupInfo14.IPAddress.ToString.Contains("Slave") Or SetupInfo14.IPAddress.ToString.Contains("Server") Then
                    ControllerExists14 = True
                    LastSerialComs = 14
                End If
                Display.SecurityMenus(SetupInfo14)
            End If
            If File.Exists(filePath & "\SettingsF4T15.XML") Then
                SetupInfo15 = GetSetupInfo.ReadFile(SetupInfo15, "SettingsF4T15.XML")
                If SetupInfo15.IPAddress.ToString.Contains("Slave") Or SetupInfo15.IPAddress.ToString.Contains("Server") Then
                    ControllerExists15 = True
                    LastSerialComs = 15
                End If
                Display.SecurityMenus(SetupInfo15)
            End If
            If File.Exists(filePath & "\SettingsF4T16.XML") Then
                SetupInfo16 = GetSetupInfo.ReadFile(SetupInfo16, "SettingsF4T16.XML")
                If SetupInfo16.IPAddress.ToString.Contains("Slave") Or SetupInfo16.IPAddress.ToString.Contains("Server") Then
                    ControllerExists16 = True
                    LastSerialComs = 16
                End If
                Display.SecurityMenus(SetupInfo16)
            End If
            If File.Exists(filePath & "\SettingsF4T17.XML") Then
                SetupInfo17 = GetSetupInfo.ReadFile(SetupInfo17, "SettingsF4T17.XML")
                If SetupInfo17.IPAddress.ToString.Contains("Slave") Or SetupInfo17.IPAddress.ToString.Contains("Server") Then
                    ControllerExists17 = True
                    LastSerialComs = 17
                End If
                Display.SecurityMenus(SetupInfo17)
            End If
            If File.Exists(filePath & "\SettingsF4T18.XML") Then
                SetupInfo18 = GetSetupInfo.ReadFile(SetupInfo18, "SettingsF4T18.XML")
                If SetupInfo18.IPAddress.ToString.Contains("Slave") Or SetupInfo18.IPAddress.ToString.Contains("Server") Then
                    ControllerExists18 = True
                    LastSerialComs = 18
                End If
                Display.SecurityMenus(SetupInfo18)
            End If
            If File.Exists(filePath & "\SettingsF4T19.XML") Then
                SetupInfo19 = GetSetupInfo.ReadFile(SetupInfo19, "SettingsF4T19.XML")
                If SetupInfo19.IPAddress.ToString.Contains("Slave") Or SetupInfo19.IPAddress.ToString.Contains("Server") Then
                    ControllerExists19 = True
                    LastSerialComs = 19
                End If
                Display.SecurityMenus(SetupInfo19)
            End If
            If File.Exists(filePath & "\SettingsF4T20.XML") Then
                SetupInfo20 = GetSetupInfo.ReadFile(SetupInfo20, "SettingsF4T20.XML")
                If SetupInfo20.IPAddress.ToString.Contains("Slave") Or SetupInfo20.IPAddress.ToString.Contains("Server") Then
                    ControllerExists20 = True
                    LastSerialComs = 20
                End If
                Display.SecurityMenus(SetupInfo20)
            End If
            If File.Exists(filePath & "\SettingsF4T21.XML") Then
                SetupInfo21 = GetSetupInfo.ReadFile(SetupInfo21, "SettingsF4T21.XML")
                If SetupInfo21.IPAddress.ToString.Contains("Slave") Or SetupInfo21.IPAddress.ToString.Contains("Server") Then
                    ControllerExists21 = True
                    LastSerialComs = 21
                End If
                Display.SecurityMenus(SetupInfo21)
            End If
            If File.Exists(filePath & "\SettingsF4T22.XML") Then
                SetupInfo22 = GetSetupInfo.ReadFile(SetupInfo22, "SettingsF4T22.XML")
                If SetupInfo22.IPAddress.ToString.Contains("Slave") Or SetupInfo22.IPAddress.ToString.Contains("Server") Then
                    ControllerExists22 = True
                    LastSerialComs = 22
                End If
                Display.SecurityMenus(SetupInfo22)
            End If
            If File.Exists(filePath & "\SettingsF4T23.XML") Then
                SetupInfo23 = GetSetupInfo.ReadFile(SetupInfo23, "SettingsF4T23.XML")
                If SetupInfo23.IPAddress.ToString.Contains("Slave") Or SetupInfo23.IPAddress.ToString.Contains("Server") Then
                    ControllerExists23 = True
                    LastSerialComs = 23
                End If
                Display.SecurityMenus(SetupInfo23)
            End If
            If File.Exists(filePath & "\SettingsF4T24.XML") Then
                SetupInfo24 = GetSetupInfo.ReadFile(SetupInfo24, "SettingsF4T24.XML")
                If SetupInfo24.IPAddress.ToString.Contains("Slave") Or SetupInfo24.IPAddress.ToString.Contains("Server") Then
                    ControllerExists24 = True
                    LastSerialComs = 24
                End If
                Display.SecurityMenus(SetupInfo24)
            End If
            If File.Exists(filePath & "\SettingsF4T25.XML") Then
                SetupInfo25 = GetSetupInfo.ReadFile(SetupInfo25, "SettingsF4T25.XML")
                If SetupInfo25.IPAddress.ToString.Contains("Slave") Or SetupInfo25.IPAddress.ToString.Contains("Server") Then
                    ControllerExists25 = True
                    LastSerialComs = 25
                End If
                Display.SecurityMenus(SetupInfo25)
            End If
            If File.Exists(filePath & "\SettingsF4T26.XML") Then
                SetupInfo26 = GetSetupInfo.ReadFile(SetupInfo26, "SettingsF4T26.XML")
                If SetupInfo26.IPAddress.ToString.Contains("Slave") Or SetupInfo26.IPAddress.ToString.Contains("Server") Then
                    ControllerExists26 = True
                    LastSerialComs = 26
                End If
                Display.SecurityMenus(SetupInfo26)
            End If
            If File.Exists(filePath & "\SettingsF4T27.XML") Then
                SetupInfo27 = GetSetupInfo.ReadFile(SetupInfo27, "SettingsF4T27.XML")
                If SetupInfo27.IPAddress.ToString.Contains("Slave") Or SetupInfo27.IPAddress.ToString.Contains("Server") Then
                    ControllerExists27 = True
                    LastSerialComs = 27
                End If
                Display.SecurityMenus(SetupInfo27)
            End If
            If File.Exists(filePath & "\SettingsF4T28.XML") Then
                SetupInfo28 = GetSetupInfo.ReadFile(SetupInfo28, "SettingsF4T28.XML")
                If SetupInfo28.IPAddress.ToString.Contains("Slave") Or SetupInfo28.IPAddress.ToString.Contains("Server") Then
                    ControllerExists28 = True
                    LastSerialComs = 28
                End If
                Display.SecurityMenus(SetupInfo28)
            End If
            If File.Exists(filePath & "\SettingsF4T29.XML") Then
                SetupInfo29 = GetSetupInfo.ReadFile(SetupInfo29, "SettingsF4T29.XML")
                If SetupInfo29.IPAddress.ToString.Contains("Slave") Or SetupInfo29.IPAddress.ToString.Contains("Server") Then
                    ControllerExists29 = True
                    LastSerialComs = 29
                End If
                Display.SecurityMenus(SetupInfo29)
            End If
            If File.Exists(filePath & "\SettingsF4T30.XML") Then
                SetupInfo30 = GetSetupInfo.ReadFile(SetupInfo30, "SettingsF4T30.XML")
                If SetupInfo30.IPAddress.ToString.Contains("Slave") Or SetupInfo30.IPAddress.ToString.Contains("Server") Then
                    ControllerExists30 = True
                    LastSerialComs = 30
                End If
                Display.SecurityMenus(SetupInfo30)
            End If
            If File.Exists(filePath & "\SettingsF4T31.XML") Then
                SetupInfo31 = GetSetupInfo.ReadFile(SetupInfo31, "SettingsF4T31.XML")
                If SetupInfo31.IPAddress.ToString.Contains("Slave") Or SetupInfo31.IPAddress.ToString.Contains("Server") Then
                    ControllerExists31 = True
                    LastSerialComs = 31
                End If
                Display.SecurityMenus(SetupInfo31)
            End If
            If File.Exists(filePath & "\SettingsF4T32.XML") Then
                SetupInfo32 = GetSetupInfo.ReadFile(SetupInfo32, "SettingsF4T32.XML")
                If SetupInfo32.IPAddress.ToString.Contains("Slave") Or SetupInfo32.IPAddress.ToString.Contains("Server") Then
                    ControllerExists32 = True
                    LastSerialComs = 32
                End If
                Display.SecurityMenus(SetupInfo32)
            End If
            If File.Exists(filePath & "\SettingsF4T33.XML") Then
                SetupInfo33 = GetSetupInfo.ReadFile(SetupInfo33, "SettingsF4T33.XML")
                If SetupInfo33.IPAddress.ToString.Contains("Slave") Or SetupInfo33.IPAddress.ToString.Contains("Server") Then
                    ControllerExists33 = True
                    LastSerialComs = 33
                End If
                Display.SecurityMenus(SetupInfo33)
            End If
            If File.Exists(filePath & "\SettingsF4T34.XML") Then
                SetupInfo34 = GetSetupInfo.ReadFile(SetupInfo34, "SettingsF4T34.XML")
                If SetupInfo34.IPAddress.ToString.Contains("Slave") Or SetupInfo34.IPAddress.ToString.Contains("Server") Then
                    ControllerExists34 = True
                    LastSerialComs = 34
                End If
                Display.SecurityMenus(SetupInfo34)
            End If
            If File.Exists(filePath & "\SettingsF4T35.XML") Then
                SetupInfo35 = GetSetupInfo.ReadFile(SetupInfo35, "SettingsF4T35.XML")
                If SetupInfo35.IPAddress.ToString.Contains("Slave") Or SetupInfo35.IPAddress.ToString.Contains("Server") Then
                    ControllerExists35 = True
                    LastSerialComs = 35
                End If
                Display.SecurityMenus(SetupInfo35)
            End If
            If File.Exists(filePath & "\SettingsF4T36.XML") Then
                SetupInfo36 = GetSetupInfo.ReadFile(SetupInfo36, "SettingsF4T36.XML")
                If SetupInfo36.IPAddress.ToString.Contains("Slave") Or SetupInfo36.IPAddress.ToString.Contains("Server") Then
                    ControllerExists36 = True
                    LastSerialComs = 36
                End If
                Display.SecurityMenus(SetupInfo36)
            End If
            If File.Exists(filePath & "\SettingsF4T37.XML") Then
                SetupInfo37 = GetSetupInfo.ReadFile(SetupInfo37, "SettingsF4T37.XML")
                If SetupInfo37.IPAddress.ToString.Contains("Slave") Or SetupInfo37.IPAddress.ToString.Contains("Server") Then
                    ControllerExists37 = True
                    LastSerialComs = 37
                End If
                Display.SecurityMenus(SetupInfo37)
            End If
            If File.Exists(filePath & "\SettingsF4T38.XML") Then
                SetupInfo38 = GetSetupInfo.ReadFile(SetupInfo38, "SettingsF4T38.XML")
                If SetupInfo38.IPAddress.ToString.Contains("Slave") Or SetupInfo38.IPAddress.ToString.Contains("Server") Then
                    ControllerExists38 = True
                    LastSerialComs = 38
                End If
                Display.SecurityMenus(SetupInfo38)
            End If
            If File.Exists(filePath & "\SettingsF4T39.XML") Then
                SetupInfo39 = GetSetupInfo.ReadFile(SetupInfo39, "SettingsF4T39.XML")
                If SetupInfo39.IPAddress.ToString.Contains("Slave") Or SetupInfo39.IPAddress.ToString.Contains("Server") Then
                    ControllerExists39 = True
                    LastSerialComs = 39
                End If
                Display.SecurityMenus(SetupInfo39)
            End If
            If File.Exists(filePath & "\SettingsF4T40.XML") Then
                SetupInfo40 = GetSetupInfo.ReadFile(SetupInfo40, "SettingsF4T40.XML")
                If SetupInfo40.IPAddress.ToString.Contains("Slave") Or SetupInfo40.IPAddress.ToString.Contains("Server") Then
                    ControllerExists40 = True
                    LastSerialComs = 40
                End If
                Display.SecurityMenus(SetupInfo40)
            End If
            If File.Exists(filePath & "\SettingsF4T41.XML") Then
                SetupInfo41 = GetSetupInfo.ReadFile(SetupInfo41, "SettingsF4T41.XML")
                If SetupInfo41.IPAddress.ToString.Contains("Slave") Or SetupInfo41.IPAddress.ToString.Contains("Server") Then
                    ControllerExists41 = True
                    LastSerialComs = 41
                End If
                Display.SecurityMenus(SetupInfo41)
            End If
            If File.Exists(filePath & "\SettingsF4T42.XML") Then
                SetupInfo42 = GetSetupInfo.ReadFile(SetupInfo42, "SettingsF4T42.XML")
                If SetupInfo42.IPAddress.ToString.Contains("Slave") Or SetupInfo42.IPAddress.ToString.Contains("Server") Then
                    ControllerExists42 = True
                    LastSerialComs = 42
                End If
                Display.SecurityMenus(SetupInfo42)
            End If
            If File.Exists(filePath & "\SettingsF4T43.XML") Then
                SetupInfo43 = GetSetupInfo.ReadFile(SetupInfo43, "SettingsF4T43.XML")
                If SetupInfo43.IPAddress.ToString.Contains("Slave") Or SetupInfo43.IPAddress.ToString.Contains("Server") Then
                    ControllerExists43 = True
                    LastSerialComs = 43
                End If
                Display.SecurityMenus(SetupInfo43)
            End If
            If File.Exists(filePath & "\SettingsF4T44.XML") Then
                SetupInfo44 = GetSetupInfo.ReadFile(SetupInfo44, "SettingsF4T44.XML")
                If SetupInfo44.IPAddress.ToString.Contains("Slave") Or SetupInfo44.IPAddress.ToString.Contains("Server") Then
                    ControllerExists44 = True
                    LastSerialComs = 44
                End If
                Display.SecurityMenus(SetupInfo44)
            End If
            If File.Exists(filePath & "\SettingsF4T45.XML") Then
                SetupInfo45 = GetSetupInfo.ReadFile(SetupInfo45, "SettingsF4T45.XML")
                If SetupInfo45.IPAddress.ToString.Contains("Slave") Or SetupInfo45.IPAddress.ToString.Contains("Server") Then
                    ControllerExists45 = True
                    LastSerialComs = 45
                End If
                Display.SecurityMenus(SetupInfo45)
            End If
            If File.Exists(filePath & "\SettingsF4T46.XML") Then
                SetupInfo46 = GetSetupInfo.ReadFile(SetupInfo46, "SettingsF4T46.XML")
                If SetupInfo46.IPAddress.ToString.Contains("Slave") Or SetupInfo46.IPAddress.ToString.Contains("Server") Then
                    ControllerExists46 = True
                    LastSerialComs = 46
                End If
                Display.SecurityMenus(SetupInfo46)
            End If
            If File.Exists(filePath & "\SettingsF4T47.XML") Then
                SetupInfo47 = GetSetupInfo.ReadFile(SetupInfo47, "SettingsF4T47.XML")
                If SetupInfo47.IPAddress.ToString.Contains("Slave") Or SetupInfo47.IPAddress.ToString.Contains("Server") Then
                    ControllerExists47 = True
                    LastSerialComs = 47
                End If
                Display.SecurityMenus(SetupInfo47)
            End If
            If File.Exists(filePath & "\SettingsF4T48.XML") Then
                SetupInfo48 = GetSetupInfo.ReadFile(SetupInfo48, "SettingsF4T48.XML")
                If SetupInfo48.IPAddress.ToString.Contains("Slave") Or SetupInfo48.IPAddress.ToString.Contains("Server") Then
                    ControllerExists48 = True
                    LastSerialComs = 48
                End If
                Display.SecurityMenus(SetupInfo48)
            End If
            If File.Exists(filePath & "\SettingsF4T49.XML") Then
                SetupInfo49 = GetSetupInfo.ReadFile(SetupInfo49, "SettingsF4T49.XML")
                If SetupInfo49.IPAddress.ToString.Contains("Slave") Or SetupInfo49.IPAddress.ToString.Contains("Server") Then
                    ControllerExists49 = True
                    LastSerialComs = 49
                End If
                Display.SecurityMenus(SetupInfo49)
            End If
            ' Station 50 is the last. MainStartup_Load covers the same 1 to 50 range by field
            ' name, so adding a station needs another block here as well as new numbered fields.
            If File.Exists(filePath & "\SettingsF4T50.XML") Then
                SetupInfo50 = GetSetupInfo.ReadFile(SetupInfo50, "SettingsF4T50.XML")
                If SetupInfo50.IPAddress.ToString.Contains("Slave") Or SetupInfo50.IPAddress.ToString.Contains("Server") Then
                    ControllerExists50 = True
                    LastSerialComs = 50
                End If
                Display.SecurityMenus(SetupInfo50)
            End If
            ' The MQTT start runs after every settings file is read and before the grid is
            ' refilled.
            If ServerOffPxBx.Visible = False Then
                mmqt_autostart()
            End If
            ' Emptied along with DataGridView1, before the tabs go back and Populate.GridView
            ' runs.
            WebGridView2.Rows.Clear()
            ' The tabs go back before Populate.GridView, so any change to a row's Communications
            ' Enabled cell during the refill finds its tab in DataGridView1_CellValueChanged.
            MainTab.TabPages.AddRange(StationTabs.ToArray())
            ' Runs only after both the settings reads and the tab restore are done.
            Populate.GridView()
            ' A user-started refresh confirms with a message box; a refresh run with
            ' AutoDetectFlag set stays silent and clears the flag.
            If AutoDetectFlag = False Then
                MessageBox.Show("Refresh Completed!")
            Else
                AutoDetectFlag = False
            End If
            RefreshFlag = False
        Catch ex As Exception
            ' Any exception in the reads, the MQTT start or the refill ends the refresh here, and
            ' only its message is shown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        F4Setup.Show()
    End Sub

    Private Sub AddNewF4MenuItem_Click(sender As Object, e As EventArgs) Handles AddNewF4MenuItem.Click
        ' RemoveFlag blocks adding until the program restarts; otherwise the F4 setup window
        ' opens.
        If RemoveFlag = False Then
            F4Setup.Show()
        Else
            MessageBox.Show("Please restart ProcessView to add another Controller!")
        End If
    End Sub

    Private Sub ScannerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ScanSetup.Show()
    End Sub

    Private Sub SensorLabelAlertsSetupToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Setup.Show()
    End Sub

    ''' <summary>
    ''' The start. Reads the global settings (SettingsF4TM.XML) and each saved controller
    ''' (SettingsF4T&lt;n&gt;.XML, DataLogSettings&lt;n&gt;.XML), opens each controller's Modbus control
    ''' as saved (TCP/IP to its address, or its COM port and baud rate for a "Slave" address) and
    ''' gives it a tab holding its panel, then fills the Network View grid. A panel starts polling
    ''' itself (ChangeMain.Address, which ends in F4TEnable/EnableComs) in its Load, which runs when
    ''' it is first shown, so each station's tab is shown once (a D4T's monitor reads start as when
    ''' it was added) and the first controller's tab is selected. With no controller the menus take
    ''' their first-run state, otherwise the logged-out state until a panel applies the login settings.
    ''' </summary>
    Private Sub MainStartup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        VersionToolStripLabel.Text = "Version " & GlobalVariables.Version
        ' Menus must be read first: DisplayScale is shown right away, and ServerEnable decides the
        ' MQTT start at the end.
        Menus = GetMenuMgr.Readfile(Menus, "SettingsF4TM.XML")
        DisplayScalingMenuItem.Checked = Menus.DisplayScale
        ' Given the settings folder path. The station loop below reads the numbered SetupInfo and
        ' ControllerExists fields after this call.
        InitSetupInfoData(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"))
        Dim FirstTab As TabPage = Nothing
        ' Fifty stations, matching the fifty numbered settings files that RefreshBtn_Click reads.
        For n As Integer = 1 To 50
            ' GetField with no binding flags finds only public fields, and GetValue(Nothing) reads
            ' a Shared one. So ControllerExists<n>, SetupInfo<n> and ControlMain<n> must stay
            ' Public Shared with exactly these names; a renamed field makes GetField return
            ' Nothing, and the next call then throws.
            If CBool(GetType(MainStartup).GetField("ControllerExists" & n).GetValue(Nothing)) Then
                ' Read the same way as the flag. The Object that GetValue returns is assigned to a
                ' SetupInfo by implicit conversion.
                Dim SetupInfoTemp As SetupInfo = GetType(MainStartup).GetField("SetupInfo" & n).GetValue(Nothing)
                ' The Modbus control is found on NetworkTab by its name, AxMbaxp followed by the
                ' station number, and must be of that control type.
                Dim ComPort As AxMBAXPLib.AxMbaxp = NetworkTab.Controls("AxMbaxp" & n)
                ' Takes the first group of four numbers joined by three dots in the address text
                ' and splits it into four strings. Text with no such group gives a single-element
                ' array, which skips the TCP/IP branch.
                Dim Address() As String = System.Text.RegularExpressions.Regex.Match(CStr(SetupInfoTemp.IPAddress), "\d+(\.\d+){3}").Value.Split("."c)
                ' A "Slave" address takes the serial branch even if it also holds four dotted
                ' numbers.
                If CStr(SetupInfoTemp.IPAddress).Contains("Slave") Then
                    ' The saved ComPort value is cast straight to the connection enumeration, so
                    ' it must hold one of that enumeration's values.
                    ComPort.Connection = CType(SetupInfoTemp.ComPort, MBAXPLib.enumConnection)
                    ' Only exactly 19200 selects 19200 baud; any other saved rate, 38400 for
                    ' example, falls to 9600.
                    ComPort.BaudRate = If(SetupInfoTemp.BaudRate = 19200, MBAXPLib.enumBaud.B19200, MBAXPLib.enumBaud.B9600)
                ElseIf Address.Length = 4 Then
                    ' With no sign in the match, CShort takes 0 to 32767 for each part; a part
                    ' such as 99999 throws OverflowException.
                    ComPort.IPAddr1 = CShort(Address(0))
                    ComPort.IPAddr2 = CShort(Address(1))
                    ComPort.IPAddr3 = CShort(Address(2))
                    ComPort.IPAddr4 = CShort(Address(3))
                    ComPort.Connection = MBAXPLib.enumConnection.TCP_IP
                End If
                ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
                ComPort.OpenConnection()
                ' The tab is titled with the station's saved name, and
                ' DataGridView1_CellValueChanged later finds it by this text. The monitor station
                ' is the exception, since its title is replaced just below.
                Dim StationTab As New TabPage(CStr(SetupInfoTemp.F4tName))
                ' ControlMain<n> is read for both kinds of station: the monitor station passes it
                ' to D4TReadMonitor, and the others put it on the tab.
                Dim Panel As Main1 = GetType(MainStartup).GetField("ControlMain" & n).GetValue(Nothing)
                ' Channel number 8 sends the station to the shared Monitor1 graph instead of
                ' putting its own Main1 panel on the tab.
                If SetupInfoTemp.F4ChannelNumber = 8 Then
                    StationTab.Text = "Monitor Graph"
                    StationTab.Controls.Add(Monitor1)
                    ' Its monitor reads start as when it was added, for the grid row Populate.GridView
                    ' adds for it (MonitorEdit: D4TReadMonitor adds none).
                    MonitorEdit = True : GetProfileValues.D4TReadMonitor(ComPort, Menus, Panel, SetupInfoTemp) : MonitorEdit = False
                Else
                    ' SelectForm ties a panel to its station by the number in its name, as AddComm names it.
                    Panel.Name = "ControlMain" & n
                    ' The Main1 panel becomes the tab's only control, which the show loop below
                    ' tests for.
                    StationTab.Controls.Add(Panel)
                End If
                ' Tabs are added in station-number order, after any tab already in MainTab.
                MainTab.TabPages.Add(StationTab)
                ' FirstTab keeps the lowest-numbered station, which is selected at the end.
                If FirstTab Is Nothing Then FirstTab = StationTab
            End If
        Next
        ' The grid is filled after all tabs exist and before any panel is shown.
        Populate.GridView()
        ' Each station's panel is shown once, which runs its Load and so starts its polling; as its
        ' Load checks, not the panel of a tab disabled because the station's link did not open.
        For Each StationTab As TabPage In MainTab.TabPages
            ' Only tabs whose first control is a Main1 qualify, so the Monitor Graph tabs, which
            ' hold Monitor1, are passed over. A tab with no controls at all would make Controls(0)
            ' throw.
            If TypeOf StationTab.Controls(0) Is Main1 And StationTab.Enabled Then StationTab.Show() : StationTab.Hide()
        Next
        If FirstTab Is Nothing Then
            Display.FirstTimeMenus()
        Else
            Display.StartUpMenus()
            ' Selecting it after the show/hide loop leaves the first station's tab in front.
            MainTab.SelectedTab = FirstTab
        End If
        ' Uses the ServerEnable value just read from SettingsF4TM.XML, whereas a refresh decides
        ' by ServerOffPxBx.
        If Menus.ServerEnable = True Then mmqt_autostart()
        ' The logout timer starts only once every station is set up, so the time spent on setup is
        ' not counted as idle.
        ProgramTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' Once a minute: with auto-logout on, a logged-in user with no recorded activity for
    ''' Menus.AutoLogoutTime minutes is logged out (AddAudit and Login1 reset the count).
    ''' </summary>
    Private Sub ProgramTimer_Tick(sender As Object, e As EventArgs) Handles ProgramTimer.Tick
        ' Both must hold: with auto-logout off, or nobody logged in, the count does not move.
        If UserLoggedInFlg = True And Menus.AutoLogoutCkBx = True Then
            ' Counts ticks; at one tick a minute the value is the minutes since it was last reset.
            AutoLogoutTime = AutoLogoutTime + 1
            ' Val reads the saved setting as a number; with a setting of 15, the 15th tick without
            ' a reset logs out. Because the test is >=, a setting lowered below the current count
            ' logs out on the next tick.
            If AutoLogoutTime >= Val(Menus.AutoLogoutTime) Then
                ' Goes through the menu handler, so a timed logout is audited and resets the menus
                ' exactly as a manual one does. Once UserLoggedInFlg is False, the count stops.
                LogoutMenuItem_Click(LogoutMenuItem, EventArgs.Empty)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A station's tab follows its "Communications Enabled" cell; the tab is found by the row's
    ''' F4TName, as Remove Selected F4T/F4 or PM From Network finds it (after a removal rows and
    ''' tabs no longer line up, and a blanked row names no tab).
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        ' RowIndex -1 is the header row, and only changes in the Enabled column go on.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = Enabled.Index Then
            ' Tab 0 is never matched. Every later tab whose text equals the row's name follows the
            ' cell, so two stations with the same name change together.
            For s = 1 To MainTab.TabCount - 1
                ' CBool of an unset cell gives False, so clearing the cell disables the tab. A
                ' disabled station tab is also skipped when MainStartup_Load first shows the
                ' panels.
                If DataGridView1.Rows(e.RowIndex).Cells("F4TName").Value = MainTab.TabPages(s).Text Then MainTab.TabPages(s).Enabled = CBool(DataGridView1.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' MainTab is owner-drawn: each tab's caption is its page's Text, centred on the tab.
    ''' </summary>
    Private Sub MainTab_DrawItem(sender As Object, e As DrawItemEventArgs) Handles MainTab.DrawItem
        ' Centred both across and down within the tab's bounds.
        Dim Centre As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        ' Every tab is drawn in black with the tab control's font, whether it is selected or
        ' disabled; the page Text set in MainStartup_Load is what appears.
        e.Graphics.DrawString(MainTab.TabPages(e.Index).Text, e.Font, Brushes.Black, e.Bounds, Centre)
    End Sub

    Private Sub AddF4TMenuItem_Click(sender As Object, e As EventArgs) Handles AddF4TMenuItem.Click
        ' Same guard as the other Add menus: while RemoveFlag is True only the restart message
        ' shows.
        If RemoveFlag = False Then
            Setup.Show()
        Else
            MessageBox.Show("Please restart ProcessView to add another Controller!")
        End If
    End Sub

    Private Sub AddNewPMMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewPMMenuItem.Click
        ' Same RemoveFlag guard, here in front of the PM setup window.
        If RemoveFlag = False Then
            PM_Setup.Show()
        Else
            MessageBox.Show("Please restart ProcessView to add another Controller!")
        End If
    End Sub

    Private Sub AddNewMCT4OnlineMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewMCT4OnlineMenuItem.Click
        ' Same RemoveFlag guard, here in front of the MCT4 setup window.
        If RemoveFlag = False Then
            MCT4Setup.Show()
        Else
            MessageBox.Show("Please restart ProcessView to add another Controller!")
        End If
    End Sub

    ''' <summary>
    ''' Edits the communication settings of the controller selected in the grid.
    ''' </summary>
    Private Sub CommsMenuItem_Click(sender As Object, e As EventArgs) Handles CommsMenuItem.Click
        Comms.Show()
    End Sub

    ''' <summary>
    ''' Email/SMS notifications: the cellular (SMS) settings window.
    ''' </summary>
    Private Sub EmailMenuItem_Click(sender As Object, e As EventArgs) Handles EmailMenuItem.Click
        Cell1.Show()
    End Sub

    ''' <summary>
    ''' With no file chosen yet, the historical view asks for one when it opens.
    ''' </summary>
    Private Sub ViewDataFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewDataFileToolStripMenuItem.Click
        DataFileNameTemp = ""
        DataView1.Show()
    End Sub

    Private Sub RepairExistingDataFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepairExistingDataFileToolStripMenuItem.Click
        CSVRepairUtility.RepairCSVFile()
    End Sub

    Private Sub LoginMenuItem1_Click(sender As Object, e As EventArgs) Handles LoginMenuItem1.Click
        Login1.Show()
    End Sub

    Private Sub LogoutMenuItem_Click(sender As Object, e As EventArgs) Handles LogoutMenuItem.Click
        ' Audited before CurrentUser is cleared, while it still holds the user who is leaving.
        AddAudit.Controller(Nothing, "", "", "User Logged Out", Nothing, Nothing)
        CurrentUser = ""
        ' Clearing UserLoggedInFlg also stops ProgramTimer_Tick from counting idle ticks.
        UserLoggedInFlg = False
        UserLoggedOutFlg = True
        UserLoginLbl.Text = "Current User: None"
        ' The menus and displays go back to their logged-out state.
        Display.StartUpMenus()
        SetMenu.StartupDisplays()
        ' Set last, after the menu resets, so whatever those calls did to this item, it ends
        ' disabled.
        LogoutMenuItem.Enabled = False
    End Sub

    Private Sub SecurityMenuItem_Click(sender As Object, e As EventArgs) Handles SecurityMenuItem.Click
        Security1.Show()
    End Sub

    ''' <summary>
    ''' The off-line editor is the ProfileEditor titled "Profile Editor Main"; it asks for the
    ''' controller type first.
    ''' </summary>
    Private Sub ProfileEditorMenuItem_Click(sender As Object, e As EventArgs) Handles ProfileEditorMenuItem.Click
        ProfileEditor.Text = "Profile Editor Main"
        ProfileEditor.Show()
    End Sub

    Private Sub WebServerMenuItem_Click(sender As Object, e As EventArgs) Handles WebServerMenuItem.Click
        WebServer.Show()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click
        ' Opens the help file named by HelpProvider1's HelpNamespace, with this window as its
        ' owner.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        MessageBox.Show("ProcessView" & vbCrLf & "Version " & GlobalVariables.Version, "About ProcessView")
    End Sub

    Private Sub RegistrationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrationToolStripMenuItem.Click
        Upgrade.Show()
    End Sub

    Private Sub AddNewD4TOnlineMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewD4TOnlineMenuItem.Click
        D4TSetup.Show()
    End Sub

    Private Sub EditD4TConfigurationMenuItem_Click(sender As Object, e As EventArgs) Handles EditD4TConfigurationMenuItem.Click
        D4TSetupEdit.Show()
    End Sub

    Private Sub ViewAuditTrailMenuItem_Click(sender As Object, e As EventArgs) Handles ViewAuditTrailMenuItem.Click
        AuditTrail.Show()
    End Sub

    Private Sub ExportAuditTrailMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAuditTrailMenuItem.Click
        AuditTrailHistory.Show()
    End Sub

    ''' <summary>
    ''' The ProcessView client (MQTT broker settings) of this PC.
    ''' </summary>
    Private Sub RemotePCMenuItem_Click(sender As Object, e As EventArgs) Handles RemotePCMenuItem.Click
        MqttSetup.Show()
    End Sub

    ''' <summary>
    ''' Turns on or off the scaling of the windows to this screen (Menus.DisplayScale, read by each
    ''' window's Load) and keeps the choice in SettingsF4TM.XML.
    ''' </summary>
    Private Sub DisplayScalingMenuItem_Click(sender As Object, e As EventArgs) Handles DisplayScalingMenuItem.Click
        ' Flips the saved value; the check mark then mirrors it.
        Menus.DisplayScale = Not Menus.DisplayScale
        DisplayScalingMenuItem.Checked = Menus.DisplayScale
        ' Writes the whole Menus object, so any other changed menu setting is saved along with the
        ' scaling choice.
        XmlFileHelper.SaveXML(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings\SettingsF4TM.XML"), Menus, GetType(MenuMgr))
    End Sub

    Private Sub SystemInformationMenuItem_Click(sender As Object, e As EventArgs) Handles SystemInformationMenuItem.Click
        PCDiagnostics.Show()
    End Sub

    ''' <summary>
    ''' Closes every controller connection, then the main window, which ends the program.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' The exit is audited before the controller links close.
        AddAudit.SystemExit()
        ' The links are closed before the main window closes.
        KillComs.Now()
        Close()
    End Sub

    ''' <summary>
    ''' Moves LastSerialComs to the controller after it in ComPortArray, the controllers chained on
    ''' this serial port, wrapping to the first. StartingLabel is reread by the caller.
    ''' </summary>
    Public Shared Sub GotoNextControl(ByRef LastSerialComs As Integer, ComPortArray() As Integer, ByRef StartingLabel As Integer, SetupInfoTemp As SetupInfo)
        ' The ByRef LastSerialComs parameter hides the Shared field of the same name, which
        ' changes only when the caller passes it in. Position is -1 when the current number is not
        ' in the list, and that case also goes to the first entry.
        Dim Position As Integer = Array.IndexOf(ComPortArray, LastSerialComs)
        ' A 0 after the current entry ends the list. With the list 3, 7, 12, 0 and the current
        ' value 7 the next is 12, and from 12 it wraps to 3; from the last array slot it also
        ' wraps.
        If Position >= 0 AndAlso Position < ComPortArray.Length - 1 AndAlso ComPortArray(Position + 1) <> 0 Then
            LastSerialComs = ComPortArray(Position + 1)
        Else
            ' An empty array makes ComPortArray(0) throw IndexOutOfRangeException, and a list
            ' starting with 0 yields 0.
            LastSerialComs = ComPortArray(0)
        End If
    End Sub
End Class
