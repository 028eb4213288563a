Option Explicit On
Imports System.IO
Imports AxMBAXPLib

''' <summary>
''' Lets an administrator tick which network-screen and detail-screen menus are shown, then writes
''' the choice to one controller's settings file and to the shared menu file.
''' </summary>
Public Class EditMenus
    ''' <summary>
    ''' Set only in the branches for slots 1 to 12 of ExitButton_Click, to "ControlMain" followed by
    ''' the slot number. The branches for 13 to 50 leave it as it was.
    ''' </summary>
    Dim ControlMainName As String
    ''' <summary>
    ''' 
    '''ControlMain is the currently selected/viewed details containter for sub menus
    ''' </summary>
    Dim NewTab As New TabPage
    ''' <summary>
    ''' Chosen for every slot from 1 to 50 and passed to Display.Menus together with SetupInfoTemp,
    ''' so it always matches the slot whose settings file was just written. When no Case matches, it
    ''' keeps its earlier value.
    ''' </summary>
    Dim ControlMain As Main1


    ''' <summary>
    ''' This field and the Alarm1, Alarm2, SetupGraph and Tune fields below are filled only for
    ''' slots 1 to 12. Each takes the member whose name ends in the slot number; slot 3, for
    ''' example, gives IControl3, IAlarm1_3, IAlarm2_3, ISetupGraph3 and Itune3.
    ''' </summary>
    Dim Control As Control1

    Dim Alarm1 As Alarm1
    Dim Alarm2 As Alarm2
    ''' <summary>
    ''' Holds MainStartup.SetupInfo&lt;n&gt; for the chosen slot. GetMenu.SaveTree2 receives it
    ''' first, and then it is serialized as type SetupInfo, so both calls act on this one reference.
    ''' </summary>
    Dim SetupInfoTemp As SetupInfo
    ''' <summary>
    ''' Bound to MainStartup.AxMbaxp&lt;n&gt; for slots 1 to 12 only. Slots 13 to 50 leave it
    ''' unchanged.
    ''' </summary>
    Dim CommPort As AxMBAXPLib.AxMbaxp
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    ''' <summary>
    ''' Each lookup below searches only top-level nodes by the Name set in the designer. When no
    ''' node has that key the lookup returns Nothing, and the empty Catch swallows the resulting
    ''' exception.
    ''' </summary>
    Private Sub EditMenus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Keeps this form above the main window while it is open.
        Me.TopMost = True


        ' Each lookup has its own Try, so a missing node in one tree does not skip the lookups
        ' that follow it.
        Try
            Dim node = DetailTreeVw.Nodes("Batch")
            ' Appending String.Empty adds nothing, so the text written back equals the old text.
            ' Reading node.Text is the step that throws when the lookup returned Nothing.
            node.Text = $"{node.Text}{String.Empty}"
        Catch

        End Try
        Try
            ' Unlike the other two lookups, this one searches NetworkTreeVw rather than
            ' DetailTreeVw.
            Dim node = NetworkTreeVw.Nodes("Settings")
            node.Text = $"{node.Text}{String.Empty}"
        Catch

        End Try
        Try
            Dim node = DetailTreeVw.Nodes("Control")
            node.Text = $"{node.Text}{String.Empty}"
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Works in one pass: it picks a slot number, binds the fields above to that slot's objects,
    ''' writes the slot's settings file and then the shared menu file, refreshes the displayed
    ''' menus, and finally hides the menu entry and closes the form. The order matters because the
    ''' refresh reads the same SetupInfoTemp and ControlMain that were just saved.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click

        ' Stays empty when the slot number matches no Case. This happens with zero grid rows and
        ' none of files 2 to 12 present, or with more than 50 rows. Path.Combine then yields just
        ' the folder path as the save target.
        Dim FileName As String = ""


        ' The search for a settings file starts at the grid's row count. It takes the lowest index
        ' from that count up to 12 whose SettingsF4T<n>.XML exists. For example, with 3 rows, no
        ' file 3 and a file 5 present, it settles on 5.
        Dim LastF4T As Short = MainStartup.DataGridView1.RowCount
        Dim Flag As Boolean = False

        ' The common application data folder plus ProcessView\Settings. The existence checks below
        ' join it to each file name with a literal backslash, while the save uses Path.Combine;
        ' both give the same path here.
        Dim file = Path.Combine(
    Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
    "ProcessView\Settings")

        ' File 1 is checked only when the row count is exactly 1. With zero rows the search starts
        ' at file 2.
        If LastF4T = 1 Then
            ' With one row and file 1 present, the index stays 1. With one row and no file 1, the
            ' check for slot 2 still runs because 1 is not above 2.
            If System.IO.File.Exists(file & "\" & "SettingsF4T1.XML") Then
                Flag = True
                LastF4T = 1
            End If
        End If
        ' Each step runs only while nothing has been found and the index is not past this slot.
        ' The first existing file therefore wins and later files are never checked.
        If LastF4T <= 2 AndAlso Not Flag Then

            ' Example: with a row count of 2 and SettingsF4T2.XML present, Flag is set here. The
            ' checks for 3 to 12 are then all skipped and slot 2 is used.
            If System.IO.File.Exists(file & "\" & "SettingsF4T2.XML") Then
                Flag = True
                LastF4T = 2

            End If
        End If
        ' Each following block repeats this pattern one index higher. A row count of n skips every
        ' check below n, so lower-numbered files are never considered. For example, with 5 rows
        ' and only file 2 present, every check from 5 to 12 fails, LastF4T stays 5, and slot 5 is
        ' used.
        If LastF4T <= 3 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T3.XML") Then
                Flag = True
                LastF4T = 3
            End If


        End If
        If LastF4T <= 4 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T4.XML") Then
                LastF4T = 4
                Flag = True
            End If


        End If
        If LastF4T <= 5 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T5.XML") Then
                LastF4T = 5
                Flag = True
            End If


        End If
        If LastF4T <= 6 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T6.XML") Then
                LastF4T = 6
                Flag = True
            End If


        End If
        If LastF4T <= 7 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T7.XML") Then
                LastF4T = 7
                Flag = True
            End If


        End If
        If LastF4T <= 8 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T8.XML") Then
                LastF4T = 8
                Flag = True
            End If


        End If
        If LastF4T <= 9 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T9.XML") Then
                LastF4T = 9
                Flag = True
            End If


        End If
        If LastF4T <= 10 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T10.XML") Then
                LastF4T = 10
                Flag = True
            End If


        End If
        If LastF4T <= 11 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T11.XML") Then
                LastF4T = 11
                Flag = True
            End If


        End If
        ' This is the last check in the chain. A row count of 13 or more fails every test,
        ' including this one, so no file is looked up and the Select below uses the row count
        ' directly; for example, 20 rows selects slot 20.
        If LastF4T <= 12 AndAlso Not Flag Then
            If System.IO.File.Exists(file & "\" & "SettingsF4T12.XML") Then
                LastF4T = 12
                Flag = True
            End If


        End If
        Flag = False
        ' If no file was found, LastF4T keeps the row count, and the slot with that number is used
        ' even though its file does not exist yet.
        Select Case LastF4T
            ' Example: with 3 rows, file 3 missing and file 4 present, LastF4T becomes 4. Case 4
            ' then binds SetupInfo4, SettingsF4T4.XML, AxMbaxp4, ControlMain4 and the slot-4
            ' members.
            Case 1
                SetupInfoTemp = MainStartup.SetupInfo1
                FileName = "SettingsF4T1.XML"
                CommPort = MainStartup.AxMbaxp1
                ControlMainName = "ControlMain1"
                ControlMain = MainStartup.ControlMain1
                Control = IControl1
                Alarm1 = IAlarm1_1
                Alarm2 = IAlarm2_1
                SetupGraph = ISetupGraph1
                ' Replacing NewTab here means the TabPage created in its declaration survives only
                ' when the slot falls outside 1 to 12.
                NewTab = MainStartup.F4T1
                Tune = Itune1

            Case 2
                SetupInfoTemp = MainStartup.SetupInfo2
                FileName = "SettingsF4T2.XML"
                CommPort = MainStartup.AxMbaxp2
                ControlMainName = "ControlMain2"
                ControlMain = MainStartup.ControlMain2
                Control = IControl2
                Alarm1 = IAlarm1_2
                Alarm2 = IAlarm2_2

                SetupGraph = ISetupGraph2
                NewTab = MainStartup.F4T2
                Tune = Itune2

            Case 3
                SetupInfoTemp = MainStartup.SetupInfo3
                FileName = "SettingsF4T3.XML"
                CommPort = MainStartup.AxMbaxp3
                ControlMainName = "ControlMain3"
                ControlMain = MainStartup.ControlMain3
                Control = IControl3
                Alarm1 = IAlarm1_3
                Alarm2 = IAlarm2_3

                SetupGraph = ISetupGraph3
                NewTab = MainStartup.F4T3
                Tune = Itune3

            Case 4
                SetupInfoTemp = MainStartup.SetupInfo4
                FileName = "SettingsF4T4.XML"
                CommPort = MainStartup.AxMbaxp4

                ControlMainName = "ControlMain4"
                ControlMain = MainStartup.ControlMain4
                Control = IControl4
                Alarm1 = IAlarm1_4
                Alarm2 = IAlarm2_4
                SetupGraph = ISetupGraph4
                NewTab = MainStartup.F4T4
                Tune = Itune4

            Case 5
                SetupInfoTemp = MainStartup.SetupInfo5
                FileName = "SettingsF4T5.XML"
                CommPort = MainStartup.AxMbaxp5

                ControlMainName = "ControlMain5"
                ControlMain = MainStartup.ControlMain5
                Control = IControl5
                Alarm1 = IAlarm1_5
                Alarm2 = IAlarm2_5

                SetupGraph = ISetupGraph5
                NewTab = MainStartup.F4T5
                Tune = Itune5

            Case 6
                SetupInfoTemp = MainStartup.SetupInfo6
                FileName = "SettingsF4T6.XML"
                CommPort = MainStartup.AxMbaxp6

                ControlMainName = "ControlMain6"
                ControlMain = MainStartup.ControlMain6
                Control = IControl6
                Alarm1 = IAlarm1_6
                Alarm2 = IAlarm2_6
                SetupGraph = ISetupGraph6
                NewTab = MainStartup.F4T6
                Tune = Itune6

            Case 7
                SetupInfoTemp = MainStartup.SetupInfo7
                FileName = "SettingsF4T7.XML"
                CommPort = MainStartup.AxMbaxp7

                ControlMainName = "ControlMain7"
                ControlMain = MainStartup.ControlMain7
                Control = IControl7
                Alarm1 = IAlarm1_7
                Alarm2 = IAlarm2_7
                SetupGraph = ISetupGraph7
                NewTab = MainStartup.F4T7
                Tune = Itune7

            Case 8
                SetupInfoTemp = MainStartup.SetupInfo8
                FileName = "SettingsF4T8.XML"
                CommPort = MainStartup.AxMbaxp8

                ControlMainName = "ControlMain8"
                ControlMain = MainStartup.ControlMain8
                Control = IControl8
                Alarm1 = IAlarm1_8
                Alarm2 = IAlarm2_8
                SetupGraph = ISetupGraph8
                NewTab = MainStartup.F4T8
                Tune = Itune8

            Case 9
                SetupInfoTemp = MainStartup.SetupInfo9
                FileName = "SettingsF4T9.XML"
                CommPort = MainStartup.AxMbaxp9

                ControlMainName = "ControlMain9"
                ControlMain = MainStartup.ControlMain9
                Control = IControl9
                Alarm1 = IAlarm1_9
                Alarm2 = IAlarm2_9
                SetupGraph = ISetupGraph9
                NewTab = MainStartup.F4T9
                Tune = Itune9

            Case 10
                SetupInfoTemp = MainStartup.SetupInfo10
                FileName = "SettingsF4T10.XML"
                CommPort = MainStartup.AxMbaxp10

                ControlMainName = "ControlMain10"
                ControlMain = MainStartup.ControlMain10
                Control = IControl10
                Alarm1 = IAlarm1_10
                Alarm2 = IAlarm2_10
                SetupGraph = ISetupGraph10
                NewTab = MainStartup.F4T10
                ' Visual Basic identifiers ignore case, so ITune10 refers to the same member that
                ' an Itune10 spelling would.
                Tune = ITune10

            Case 11
                SetupInfoTemp = MainStartup.SetupInfo11
                FileName = "SettingsF4T11.XML"
                CommPort = MainStartup.AxMbaxp11

                ControlMainName = "ControlMain11"
                ControlMain = MainStartup.ControlMain11
                Control = IControl11
                Alarm1 = IAlarm1_11
                Alarm2 = IAlarm2_11
                SetupGraph = ISetupGraph11
                NewTab = MainStartup.F4T11
                Tune = Itune11

            Case 12
                SetupInfoTemp = MainStartup.SetupInfo12
                FileName = "SettingsF4T12.XML"
                CommPort = MainStartup.AxMbaxp12

                ControlMainName = "ControlMain12"
                ControlMain = MainStartup.ControlMain12
                Control = IControl12
                Alarm1 = IAlarm1_12
                Alarm2 = IAlarm2_12
                SetupGraph = ISetupGraph12
                NewTab = MainStartup.F4T12
                Tune = Itune12

            ' Slots 13 to 50 set only the settings object, the file name and ControlMain.
            ' CommPort, Control, the alarm fields, SetupGraph, Tune, NewTab and ControlMainName
            ' keep their earlier values. These cases are reached only when the grid has 13 to 50
            ' rows, because the file search never goes past 12.
            Case 13
                SetupInfoTemp = MainStartup.SetupInfo13
                FileName = "SettingsF4T13.XML"
                ControlMain = MainStartup.ControlMain13
            Case 14
                SetupInfoTemp = MainStartup.SetupInfo14
                FileName = "SettingsF4T14.XML"
                ControlMain = MainStartup.ControlMain14
            Case 15
                SetupInfoTemp = MainStartup.SetupInfo15
                FileName = "SettingsF4T15.XML"
                ControlMain = MainStartup.ControlMain15
            Case 16
                SetupInfoTemp = MainStartup.SetupInfo16
                FileName = "SettingsF4T16.XML"
                ControlMain = MainStartup.ControlMain16
            Case 17
                SetupInfoTemp = MainStartup.SetupInfo17
                FileName = "SettingsF4T17.XML"
                ControlMain = MainStartup.ControlMain17
            Case 18
                SetupInfoTemp = MainStartup.SetupInfo18
                FileName = "SettingsF4T18.XML"
                ControlMain = MainStartup.ControlMain18
            Case 19
                SetupInfoTemp = MainStartup.SetupInfo19
                FileName = "SettingsF4T19.XML"
                ControlMain = MainStartup.ControlMain19
            Case 20
                SetupInfoTemp = MainStartup.SetupInfo20
                FileName = "SettingsF4T20.XML"
                ControlMain = MainStartup.ControlMain20
            Case 21
                SetupInfoTemp = MainStartup.SetupInfo21
                FileName = "SettingsF4T21.XML"
                ControlMain = MainStartup.ControlMain21
            Case 22
                SetupInfoTemp = MainStartup.SetupInfo22
                FileName = "SettingsF4T22.XML"
                ControlMain = MainStartup.ControlMain22
            Case 23
                SetupInfoTemp = MainStartup.SetupInfo23
                FileName = "SettingsF4T23.XML"
                ControlMain = MainStartup.ControlMain23
            Case 24
                SetupInfoTemp = MainStartup.SetupInfo24
                FileName = "SettingsF4T24.XML"
                ControlMain = MainStartup.ControlMain24
            Case 25
                SetupInfoTemp = MainStartup.SetupInfo25
                FileName = "SettingsF4T25.XML"
                ControlMain = MainStartup.ControlMain25
            Case 26
                SetupInfoTemp = MainStartup.SetupInfo26
                FileName = "SettingsF4T26.XML"
                ControlMain = MainStartup.ControlMain26
            Case 27
                SetupInfoTemp = MainStartup.SetupInfo27
                FileName = "SettingsF4T27.XML"
                ControlMain = MainStartup.ControlMain27
            Case 28
                SetupInfoTemp = MainStartup.SetupInfo28
                FileName = "SettingsF4T28.XML"
                ControlMain = MainStartup.ControlMain28
            Case 29
                SetupInfoTemp = MainStartup.SetupInfo29
                FileName = "SettingsF4T29.XML"
                ControlMain = MainStartup.ControlMain29
            Case 30
                SetupInfoTemp = MainStartup.SetupInfo30
                FileName = "SettingsF4T30.XML"
                ControlMain = MainStartup.ControlMain30
            Case 31
                SetupInfoTemp = MainStartup.SetupInfo31
                FileName = "SettingsF4T31.XML"
                ControlMain = MainStartup.ControlMain31
            Case 32
                SetupInfoTemp = MainStartup.SetupInfo32
                FileName = "SettingsF4T32.XML"
                ControlMain = MainStartup.ControlMain32
            Case 33
                SetupInfoTemp = MainStartup.SetupInfo33
                FileName = "SettingsF4T33.XML"
                ControlMain = MainStartup.ControlMain33
            Case 34
                SetupInfoTemp = MainStartup.SetupInfo34
                FileName = "SettingsF4T34.XML"
                ControlMain = MainStartup.ControlMain34
            Case 35
                SetupInfoTemp = MainStartup.SetupInfo35
                FileName = "SettingsF4T35.XML"
                ControlMain = MainStartup.ControlMain35
            Case 36
                SetupInfoTemp = MainStartup.SetupInfo36
                FileName = "SettingsF4T36.XML"
                ControlMain = MainStartup.ControlMain36
            Case 37
                SetupInfoTemp = MainStartup.SetupInfo37
                FileName = "SettingsF4T37.XML"
                ControlMain = MainStartup.ControlMain37
            Case 38
                SetupInfoTemp = MainStartup.SetupInfo38
                FileName = "SettingsF4T38.XML"
                ControlMain = MainStartup.ControlMain38
            Case 39
                SetupInfoTemp = MainStartup.SetupInfo39
                FileName = "SettingsF4T39.XML"
                ControlMain = MainStartup.ControlMain39
            Case 40
                SetupInfoTemp = MainStartup.SetupInfo40
                FileName = "SettingsF4T40.XML"
                ControlMain = MainStartup.ControlMain40
            Case 41
                SetupInfoTemp = MainStartup.SetupInfo41
                FileName = "SettingsF4T41.XML"
                ControlMain = MainStartup.ControlMain41
            Case 42
                SetupInfoTemp = MainStartup.SetupInfo42
                FileName = "SettingsF4T42.XML"
                ControlMain = MainStartup.ControlMain42
            Case 43
                SetupInfoTemp = MainStartup.SetupInfo43
                FileName = "SettingsF4T43.XML"
                ControlMain = MainStartup.ControlMain43
            Case 44
                SetupInfoTemp = MainStartup.SetupInfo44
                FileName = "SettingsF4T44.XML"
                ControlMain = MainStartup.ControlMain44
            Case 45
                SetupInfoTemp = MainStartup.SetupInfo45
                FileName = "SettingsF4T45.XML"
                ControlMain = MainStartup.ControlMain45
            Case 46
                SetupInfoTemp = MainStartup.SetupInfo46
                FileName = "SettingsF4T46.XML"
                ControlMain = MainStartup.ControlMain46
            Case 47
                SetupInfoTemp = MainStartup.SetupInfo47
                FileName = "SettingsF4T47.XML"
                ControlMain = MainStartup.ControlMain47
            Case 48
                SetupInfoTemp = MainStartup.SetupInfo48
                FileName = "SettingsF4T48.XML"
                ControlMain = MainStartup.ControlMain48
            Case 49
                SetupInfoTemp = MainStartup.SetupInfo49
                FileName = "SettingsF4T49.XML"
                ControlMain = MainStartup.ControlMain49
            Case 50
                SetupInfoTemp = MainStartup.SetupInfo50
                FileName = "SettingsF4T50.XML"
                ControlMain = MainStartup.ControlMain50

        End Select

        ' The folder is created first so that writing the controller file cannot fail on a missing
        ' directory.
        If Not Directory.Exists(file) Then Directory.CreateDirectory(file)
        ' If FileName is still empty, Path.Combine returns the folder path unchanged, and that
        ' path is what SaveXML receives as the file to write.
        Dim sFile As String = Path.Combine(file, FileName)

        ' This runs before SaveXML, so whatever it stores into SetupInfoTemp from this form ends
        ' up in the saved controller file.
        GetMenu.SaveTree2(Me, SetupInfoTemp)    '4-26-24

        ' The Boolean that SaveXML returns, which is tested for the menu save below, is ignored
        ' here. The shared menu file is therefore written and the screens refreshed whether or not
        ' this write succeeded.
        XmlFileHelper.SaveXML(sFile, SetupInfoTemp, GetType(SetupInfo))

        ' The shared menu file sits in the same settings folder as the per-controller files.
        Dim FName = "SettingsF4TM.XML"
        ' file has not changed since it was first built, so this reassignment yields the same
        ' folder.
        file = Path.Combine(
    Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
    "ProcessView\Settings")

        ' Writes MainStartup.Menus as type MenuMgr. That object is the same for every slot, not
        ' tied to the one chosen above. Its save result alone decides whether the AuditPassword
        ' step and the confirmation run.
        If XmlFileHelper.SaveXML(Path.Combine(file, FName), MainStartup.Menus, GetType(MenuMgr)) Then
            ' The decryption runs only after a successful save, so the file holds the audit
            ' password as it was before this step. If the save fails, it is not changed and no
            ' message is shown.
            MainStartup.Menus.AuditPassword = Decrypt.EncryptText(MainStartup.Menus.AuditPassword)
            ' This is the only feedback given. Nothing is shown when the menu save fails, and the
            ' result of the controller save is never reported.
            MessageBox.Show("setup saved")
        End If

        ' Refreshing happens after both files are written, so the visible menus match what was
        ' saved.
        Display.Menus(SetupInfoTemp, ControlMain)

        ' Called with no arguments, so it does not receive the slot chosen above, unlike the calls
        ' before and after it.
        Display.MainMenus()
        ' Receives the same SetupInfoTemp, so the security menus follow the slot whose file was
        ' just saved.
        Display.SecurityMenus(SetupInfoTemp)
        ' Clearing these hides the entry point to this screen once the save is done.
        MainStartup.OEMEnable = False
        ' Together with OEMEnable above, this hides the menu item that opens this form. Close
        ' comes last, so the fields bound above stay set through every call before it.
        MainStartup.EditMenuMenuItem.Visible = False
        Me.Close()



    End Sub


End Class
