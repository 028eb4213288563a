Option Strict Off
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms.DataVisualization.Charting
Imports MBAXPLib
Imports Profile.F4Comms
Imports System.Xml

Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form
   ''' <summary>
   ''' Adds the form's controller as a new slot. It claims the first free slot from 1 to 50 and
   ''' applies serial, Ethernet or gateway settings. It saves them and starts polling. On success
   ''' the settings go to XML and a tab is added. On failure the grid row and the port list entry
   ''' are rolled back.
   ''' </summary>
   Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' No value is given to this before it is passed to SelectForm.Used and the later polling
        ' and save calls.
        Dim UnitDataLogSetup As DataLogSetup
        Dim FileSetupName As String = ""
        ' Assigned only on the success path, to the name of the shared menu file.
        Dim FileMenuName As String
        Dim BlankRowNumber As Int16
        BlankRowNumber = MainStartup.DataGridView1.RowCount + 1
        ' This value is only kept when no slot from 1 to 50 is claimed below; in that case NewTab
        ' also keeps whatever it held before.
        Dim Controllernumber As Int16 = MainStartup.DataGridView1.RowCount + 1
        ' Every slot has its own settings file in this one folder, named SettingsF4T plus the slot
        ' number; slot 7 uses SettingsF4T7.XML.
        Dim directorys As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' Slot 1 is always tested. A slot is free when its settings file is missing, or when the
        ' file exists and CheckComArray.Formatch returns False for it.
        If File.Exists((directorys & ("\SettingsF4T1.XML"))) Then
            ' Until SelectForm.Used runs, SetupInfoTemp holds the last settings file read by this
            ' search, or its earlier value when no file was read.
            SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo1, "SettingsF4T1.XML")
            ' Formatch gets the settings just read and the slot number 1. Only a False result
            ' frees the slot. A True result leaves ControllerExists as it came in, so the slot 2
            ' test below still depends on its entry value.
            If (CheckComArray.Formatch(SetupInfoTemp, 1) = False) Then
                ' Claiming slot 1 gives F4T_Num "1", grid row 0 and the settings file
                ' SettingsF4T1.XML. The tab goes in at index 1 when MainTab already has two or
                ' more pages.
                Controllernumber = 1
                ' Clearing ControllerExists is what stops the search; every later slot test runs
                ' only while it is still True.
                ControllerExists = False
                ' Set True while the slot is claimed. On the Ethernet path the Select near the end
                ' clears it again, while the serial path leaves it set.
                MainStartup.ControllerExists1 = True
                MainStartup.ControlMain1.Name = "ControlMain1"
                ' NewTab is only picked here; it is added to MainTab after polling succeeds and
                ' the settings file is saved.
                NewTab = MainStartup.F4T1
            End If
        Else
            ' A missing SettingsF4T1.XML claims slot 1 without any read, so SetupInfoTemp keeps
            ' the value it had on entry until SelectForm.Used runs.
            Controllernumber = 1
            ControllerExists = False
            MainStartup.ControllerExists1 = True
            MainStartup.ControlMain1.Name = "ControlMain1"
            NewTab = MainStartup.F4T1
        End If

        ' Slots 2 to 50 are tested only while ControllerExists is True, so it must be True on
        ' entry for any slot past 1 to be considered.
        If ControllerExists = True Then
            ' Reached only when slot 1 is taken. SettingsF4T2.XML is read before Formatch is
            ' asked, so a taken slot 2 still leaves its settings in SetupInfoTemp for the slot 3
            ' test and later.
            If File.Exists((directorys & ("\SettingsF4T2.XML"))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo2, "SettingsF4T2.XML")
                ' Slot number 2 is paired with the file just read. A False result makes this the
                ' new controller's slot, and the placeholder name becomes "PM Name 2".
                If (CheckComArray.Formatch(SetupInfoTemp, 2) = False) Then
                    Controllernumber = 2
                    ControllerExists = False
                    MainStartup.ControllerExists2 = True
                    NewTab = MainStartup.F4T2
                End If
            Else
                ' With slot 1 taken and no SettingsF4T2.XML, slot 2 is claimed here, and
                ' SetupInfoTemp still holds the slot 1 file read above.
                Controllernumber = 2
                ControllerExists = False
                MainStartup.ControllerExists2 = True
                MainStartup.ControlMain2.Name = "ControlMain2"
                NewTab = MainStartup.F4T2
            End If
        End If

        ' Slot 3 is tested only after slots 1 and 2 are both taken. Claiming it makes F4T_Num "3"
        ' and puts the settings in grid row 2.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T3.XML")))) Then
                ' The result replaces SetupInfoTemp before Formatch runs, even when slot 3 turns
                ' out to be taken.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo3, "SettingsF4T3.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 3) = False) Then
                    Controllernumber = 3
                    ControllerExists = False
                    MainStartup.ControllerExists3 = True
                    MainStartup.ControlMain3.Name = "ControlMain3"
                    NewTab = MainStartup.F4T3
                End If
            Else
                ' To get here every earlier file had to exist and be read, so a missing
                ' SettingsF4T3.XML claims slot 3 while SetupInfoTemp holds SettingsF4T2.XML.
                Controllernumber = 3
                ControllerExists = False
                MainStartup.ControllerExists3 = True
                NewTab = MainStartup.F4T3
            End If
        End If

        ' Slot 4 is reached with slots 1 to 3 taken. Its tab is inserted at index 4 when MainTab
        ' has at least five pages; otherwise it is appended.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T4.XML")))) Then
                ' Like every read in this search, this one changes what the later slots and
                ' SelectForm.Used see, whether or not slot 4 is then claimed.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo4, "SettingsF4T4.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 4) = False) Then
                    Controllernumber = 4
                    ControllerExists = False
                    MainStartup.ControllerExists4 = True
                    MainStartup.ControlMain4.Name = "ControlMain4"
                    NewTab = MainStartup.F4T4
                End If
            Else
                ' SetupInfoTemp holds SettingsF4T3.XML when slot 4 is claimed this way, because
                ' slot 3's file had to exist for the search to pass it.
                Controllernumber = 4
                ControllerExists = False
                MainStartup.ControllerExists4 = True
                NewTab = MainStartup.F4T4
            End If
        End If
        ' Slot 5 is tested only after four taken slots. On success its shared port list is copied
        ' back into ComPortArray5, picked by slot number.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T5.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo5, "SettingsF4T5.XML")
                ' A True result here sends the search on to slot 6, with ControllerExists still
                ' True.
                If (CheckComArray.Formatch(SetupInfoTemp, 5) = False) Then
                    Controllernumber = 5
                    ControllerExists = False
                    MainStartup.ControllerExists5 = True
                    MainStartup.ControlMain5.Name = "ControlMain5"
                    NewTab = MainStartup.F4T5
                End If
            Else
                ' No SettingsF4T5.XML frees slot 5. On failure RemoveArray.Item later receives 4,
                ' the zero-based form of this slot.
                Controllernumber = 5
                ControllerExists = False
                MainStartup.ControllerExists5 = True
                NewTab = MainStartup.F4T5
            End If
        End If
        ' Slot 6 is the first slot whose number also has a case in the port-list Select that sets
        ' an existing flag. The two uses are separate: one is keyed by slot and the other by port.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T6.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo6, "SettingsF4T6.XML")
                ' Formatch sees the freshly read SettingsF4T6.XML together with slot number 6.
                If (CheckComArray.Formatch(SetupInfoTemp, 6) = False) Then
                    Controllernumber = 6
                    ControllerExists = False
                    MainStartup.ControllerExists6 = True
                    MainStartup.ControlMain6.Name = "ControlMain6"
                    NewTab = MainStartup.F4T6
                End If
            Else
                ' A missing file claims slot 6, and SetupInfoTemp keeps SettingsF4T5.XML as read
                ' one step earlier.
                Controllernumber = 6
                ControllerExists = False
                MainStartup.ControllerExists6 = True
                NewTab = MainStartup.F4T6
            End If
        End If
        ' Slot 7 is tested only with slots 1 to 6 taken. Claiming it gives grid row 6 and a final
        ' F4tNumber of 7.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T7.XML")))) Then
                ' The read happens before Formatch, so the slot 7 settings reach SetupInfoTemp
                ' even if slot 7 is taken.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo7, "SettingsF4T7.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 7) = False) Then
                    Controllernumber = 7
                    ControllerExists = False
                    MainStartup.ControllerExists7 = True
                    MainStartup.ControlMain7.Name = "ControlMain7"
                    NewTab = MainStartup.F4T7
                End If
            Else
                ' On the Ethernet path ControllerExists7, set True here, is cleared in the final
                ' Select on Controllernumber. The serial path keeps it True.
                Controllernumber = 7
                ControllerExists = False
                MainStartup.ControllerExists7 = True
                NewTab = MainStartup.F4T7
            End If
        End If
        ' Slot 8 needs seven taken slots before it. The placeholder name for it would become "PM
        ' Name 8".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T8.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo8, "SettingsF4T8.XML")
                ' A False result ends the search at slot 8, and the later blocks are skipped
                ' because ControllerExists goes False.
                If (CheckComArray.Formatch(SetupInfoTemp, 8) = False) Then
                    Controllernumber = 8
                    ControllerExists = False
                    MainStartup.ControllerExists8 = True
                    MainStartup.ControlMain8.Name = "ControlMain8"
                    NewTab = MainStartup.F4T8
                End If
            Else
                ' No SettingsF4T8.XML means slot 8 is claimed with SettingsF4T7.XML still in
                ' SetupInfoTemp.
                Controllernumber = 8
                ControllerExists = False
                MainStartup.ControllerExists8 = True
                NewTab = MainStartup.F4T8
            End If
        End If
        ' Slot 9 is tested only after slots 1 to 8 are taken. Its tab goes to index 9 when MainTab
        ' has ten or more pages.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T9.XML")))) Then
                ' The settings read here are what SelectForm.Used receives when slot 9 is claimed
                ' through Formatch.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo9, "SettingsF4T9.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 9) = False) Then
                    Controllernumber = 9
                    ControllerExists = False
                    MainStartup.ControllerExists9 = True
                    MainStartup.ControlMain9.Name = "ControlMain9"
                    NewTab = MainStartup.F4T9
                End If
            Else
                ' A missing file frees slot 9 without a Formatch test.
                Controllernumber = 9
                ControllerExists = False
                MainStartup.ControllerExists9 = True
                NewTab = MainStartup.F4T9
            End If
        End If

        ' Slot 10 is reached with nine taken slots. Claiming it gives F4T_Num "10", and the
        ' settings file name has two digits: SettingsF4T10.XML.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T10.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo10, "SettingsF4T10.XML")
                ' Formatch is asked with slot number 10 and the just-read file.
                If (CheckComArray.Formatch(SetupInfoTemp, 10) = False) Then
                    Controllernumber = 10
                    ControllerExists = False
                    MainStartup.ControllerExists10 = True
                    MainStartup.ControlMain10.Name = "ControlMain10"
                    NewTab = MainStartup.F4T10
                End If
            Else
                ' No SettingsF4T10.XML claims slot 10, and SetupInfoTemp still holds
                ' SettingsF4T9.XML.
                Controllernumber = 10
                ControllerExists = False
                MainStartup.ControllerExists10 = True
                NewTab = MainStartup.F4T10
            End If
        End If
        ' Slot 11 needs slots 1 to 10 taken. On success the port list is copied back into
        ' ComPortArray11.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T11.XML")))) Then
                ' The slot 11 file replaces SetupInfoTemp before the test, whatever its outcome.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo11, "SettingsF4T11.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 11) = False) Then
                    Controllernumber = 11
                    ControllerExists = False
                    MainStartup.ControllerExists11 = True
                    MainStartup.ControlMain11.Name = "ControlMain11"
                    NewTab = MainStartup.F4T11
                End If
            Else
                ' A missing SettingsF4T11.XML claims slot 11. The Ethernet path later clears
                ' ControllerExists11 again.
                Controllernumber = 11
                ControllerExists = False
                MainStartup.ControllerExists11 = True
                NewTab = MainStartup.F4T11
            End If
        End If
        ' Slot 12 is tested only after eleven taken slots. If it is claimed and MainTab has five
        ' pages, the tab is appended at index 5 rather than 12.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T12.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo12, "SettingsF4T12.XML")
                ' A False result makes 12 the controller number used for the row, the tab and the
                ' files.
                If (CheckComArray.Formatch(SetupInfoTemp, 12) = False) Then
                    Controllernumber = 12
                    ControllerExists = False
                    MainStartup.ControllerExists12 = True
                    MainStartup.ControlMain12.Name = "ControlMain12"
                    NewTab = MainStartup.F4T12
                End If
            Else
                ' With no SettingsF4T12.XML, slot 12 is claimed while SetupInfoTemp carries
                ' SettingsF4T11.XML.
                Controllernumber = 12
                ControllerExists = False
                MainStartup.ControllerExists12 = True
                NewTab = MainStartup.F4T12
            End If
        End If
        ' Slot 13 is reached only with slots 1 to 12 taken. It saves into grid row 12.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T13.XML")))) Then
                ' The read of SettingsF4T13.XML comes before Formatch, so its contents pass on
                ' even when the slot is taken.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo13, "SettingsF4T13.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 13) = False) Then
                    Controllernumber = 13
                    ControllerExists = False
                    MainStartup.ControllerExists13 = True
                    MainStartup.ControlMain13.Name = "ControlMain13"
                    NewTab = MainStartup.F4T13
                End If
            Else
                ' A missing file frees slot 13 directly.
                Controllernumber = 13
                ControllerExists = False
                MainStartup.ControllerExists13 = True
                NewTab = MainStartup.F4T13
            End If
        End If
        ' Slot 14 needs thirteen taken slots. On failure RemoveArray.Item later gets 13.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T14.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo14, "SettingsF4T14.XML")
                ' Formatch gets slot number 14 and the settings just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 14) = False) Then
                    Controllernumber = 14
                    ControllerExists = False
                    MainStartup.ControllerExists14 = True
                    MainStartup.ControlMain14.Name = "ControlMain14"
                    NewTab = MainStartup.F4T14
                End If
            Else
                ' No SettingsF4T14.XML claims slot 14 with SettingsF4T13.XML in SetupInfoTemp.
                Controllernumber = 14
                ControllerExists = False
                MainStartup.ControllerExists14 = True
                NewTab = MainStartup.F4T14
            End If
        End If
        ' Slot 15 is tested only after fourteen taken slots. The placeholder name becomes "PM Name
        ' 15".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T15.XML")))) Then
                ' SetupInfoTemp now holds slot 15's settings, whether or not Formatch frees the
                ' slot.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo15, "SettingsF4T15.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 15) = False) Then
                    Controllernumber = 15
                    ControllerExists = False
                    MainStartup.ControllerExists15 = True
                    MainStartup.ControlMain15.Name = "ControlMain15"
                    NewTab = MainStartup.F4T15
                End If
            Else
                ' A missing file claims slot 15. Serial adds keep ControllerExists15 True, and
                ' Ethernet adds clear it later.
                Controllernumber = 15
                ControllerExists = False
                MainStartup.ControllerExists15 = True
                NewTab = MainStartup.F4T15
            End If
        End If
        ' Slot 16 is reached with slots 1 to 15 taken. Its tab index would be 16 when MainTab has
        ' seventeen or more pages.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T16.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo16, "SettingsF4T16.XML")
                ' A True result here passes the search on to slot 17.
                If (CheckComArray.Formatch(SetupInfoTemp, 16) = False) Then
                    Controllernumber = 16
                    ControllerExists = False
                    MainStartup.ControllerExists16 = True
                    MainStartup.ControlMain16.Name = "ControlMain16"
                    NewTab = MainStartup.F4T16
                End If
            Else
                ' No SettingsF4T16.XML means slot 16 is free, and SetupInfoTemp keeps
                ' SettingsF4T15.XML.
                Controllernumber = 16
                ControllerExists = False
                MainStartup.ControllerExists16 = True
                NewTab = MainStartup.F4T16
            End If
        End If
        ' Slot 17 is tested only after sixteen taken slots. It would save into grid row 16.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T17.XML")))) Then
                ' This read replaces SetupInfoTemp before Formatch runs.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo17, "SettingsF4T17.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 17) = False) Then
                    Controllernumber = 17
                    ControllerExists = False
                    MainStartup.ControllerExists17 = True
                    MainStartup.ControlMain17.Name = "ControlMain17"
                    NewTab = MainStartup.F4T17
                End If
            Else
                ' A missing file claims slot 17 without a test.
                Controllernumber = 17
                ControllerExists = False
                MainStartup.ControllerExists17 = True
                NewTab = MainStartup.F4T17
            End If
        End If
        ' Slot 18 needs slots 1 to 17 taken. On success the list is copied back into
        ' ComPortArray18.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T18.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo18, "SettingsF4T18.XML")
                ' Formatch gets the slot 18 settings and the number 18.
                If (CheckComArray.Formatch(SetupInfoTemp, 18) = False) Then
                    Controllernumber = 18
                    ControllerExists = False
                    MainStartup.ControllerExists18 = True
                    MainStartup.ControlMain18.Name = "ControlMain18"
                    NewTab = MainStartup.F4T18
                End If
            Else
                ' With no SettingsF4T18.XML, slot 18 is claimed while SetupInfoTemp holds
                ' SettingsF4T17.XML.
                Controllernumber = 18
                ControllerExists = False
                MainStartup.ControllerExists18 = True
                NewTab = MainStartup.F4T18
            End If
        End If
        ' Slot 19 is reached with eighteen taken slots. Claiming it gives F4T_Num "19".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T19.XML")))) Then
                ' The slot 19 file is in SetupInfoTemp from here on, even if the slot is taken.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo19, "SettingsF4T19.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 19) = False) Then
                    Controllernumber = 19
                    ControllerExists = False
                    MainStartup.ControllerExists19 = True
                    MainStartup.ControlMain19.Name = "ControlMain19"
                    NewTab = MainStartup.F4T19
                End If
            Else
                ' A missing file frees slot 19. RemoveArray.Item would later get 18 on failure.
                Controllernumber = 19
                ControllerExists = False
                MainStartup.ControllerExists19 = True
                NewTab = MainStartup.F4T19
            End If
        End If
        ' Slot 20 is tested only after slots 1 to 19 are taken. The placeholder name becomes "PM
        ' Name 20".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T20.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo20, "SettingsF4T20.XML")
                ' A False result ends the search at 20.
                If (CheckComArray.Formatch(SetupInfoTemp, 20) = False) Then
                    Controllernumber = 20
                    ControllerExists = False
                    MainStartup.ControllerExists20 = True
                    MainStartup.ControlMain20.Name = "ControlMain20"
                    NewTab = MainStartup.F4T20
                End If
            Else
                ' No SettingsF4T20.XML claims slot 20 with SettingsF4T19.XML in SetupInfoTemp.
                Controllernumber = 20
                ControllerExists = False
                MainStartup.ControllerExists20 = True
                NewTab = MainStartup.F4T20
            End If
        End If
        ' Slot 21 needs twenty taken slots, and it saves into grid row 20.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T21.XML")))) Then
                ' This read comes before the test, so its settings pass on either way.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo21, "SettingsF4T21.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 21) = False) Then
                    Controllernumber = 21
                    ControllerExists = False
                    MainStartup.ControllerExists21 = True
                    MainStartup.ControlMain21.Name = "ControlMain21"
                    NewTab = MainStartup.F4T21
                End If
            Else
                ' A missing file claims slot 21. The Ethernet path later clears
                ' ControllerExists21.
                Controllernumber = 21
                ControllerExists = False
                MainStartup.ControllerExists21 = True
                NewTab = MainStartup.F4T21
            End If
        End If
        ' Slot 22 is tested only after slots 1 to 21 are taken. Its tab goes to index 22 only when
        ' MainTab has more than 22 pages.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T22.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo22, "SettingsF4T22.XML")
                ' Formatch is asked with slot 22 and the file just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 22) = False) Then
                    Controllernumber = 22
                    ControllerExists = False
                    MainStartup.ControllerExists22 = True
                    MainStartup.ControlMain22.Name = "ControlMain22"
                    NewTab = MainStartup.F4T22
                End If
            Else
                ' With no SettingsF4T22.XML, slot 22 is claimed and SetupInfoTemp carries
                ' SettingsF4T21.XML.
                Controllernumber = 22
                ControllerExists = False
                MainStartup.ControllerExists22 = True
                NewTab = MainStartup.F4T22
            End If
        End If
        ' Slot 23 is reached with twenty-two taken slots. On success the list goes back into
        ' ComPortArray23.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T23.XML")))) Then
                ' SetupInfoTemp is replaced by slot 23's settings before the test.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo23, "SettingsF4T23.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 23) = False) Then
                    Controllernumber = 23
                    ControllerExists = False
                    MainStartup.ControllerExists23 = True
                    MainStartup.ControlMain23.Name = "ControlMain23"
                    NewTab = MainStartup.F4T23
                End If
            Else
                ' A missing file frees slot 23 without a Formatch call.
                Controllernumber = 23
                ControllerExists = False
                MainStartup.ControllerExists23 = True
                NewTab = MainStartup.F4T23
            End If
        End If
        ' Slot 24 needs slots 1 to 23 taken. Claiming it gives grid row 23 and F4tNumber 24.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T24.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo24, "SettingsF4T24.XML")
                ' A True result moves the search to slot 25.
                If (CheckComArray.Formatch(SetupInfoTemp, 24) = False) Then
                    Controllernumber = 24
                    ControllerExists = False
                    MainStartup.ControllerExists24 = True
                    MainStartup.ControlMain24.Name = "ControlMain24"
                    NewTab = MainStartup.F4T24
                End If
            Else
                ' No SettingsF4T24.XML claims slot 24, and SetupInfoTemp keeps SettingsF4T23.XML.
                Controllernumber = 24
                ControllerExists = False
                MainStartup.ControllerExists24 = True
                NewTab = MainStartup.F4T24
            End If
        End If
        ' Slot 25 is tested only after twenty-four taken slots. The placeholder name becomes "PM
        ' Name 25".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T25.XML")))) Then
                ' The read replaces SetupInfoTemp whatever Formatch then returns.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo25, "SettingsF4T25.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 25) = False) Then
                    Controllernumber = 25
                    ControllerExists = False
                    MainStartup.ControllerExists25 = True
                    MainStartup.ControlMain25.Name = "ControlMain25"
                    NewTab = MainStartup.F4T25
                End If
            Else
                ' A missing file claims slot 25. Serial adds leave ControllerExists25 set.
                Controllernumber = 25
                ControllerExists = False
                MainStartup.ControllerExists25 = True
                NewTab = MainStartup.F4T25
            End If
        End If
        ' Slot 26 is reached with slots 1 to 25 taken. On failure RemoveArray.Item gets 25.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T26.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo26, "SettingsF4T26.XML")
                ' Formatch gets the number 26 with the settings just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 26) = False) Then
                    Controllernumber = 26
                    ControllerExists = False
                    MainStartup.ControllerExists26 = True
                    MainStartup.ControlMain26.Name = "ControlMain26"
                    NewTab = MainStartup.F4T26
                End If
            Else
                ' With no SettingsF4T26.XML, slot 26 is free and SetupInfoTemp still holds
                ' SettingsF4T25.XML.
                Controllernumber = 26
                ControllerExists = False
                MainStartup.ControllerExists26 = True
                NewTab = MainStartup.F4T26
            End If
        End If
        ' Slot 27 needs twenty-six taken slots. It would use grid row 26.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T27.XML")))) Then
                ' This read happens before Formatch, so slot 27's settings pass on even if the
                ' slot is taken.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo27, "SettingsF4T27.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 27) = False) Then
                    Controllernumber = 27
                    ControllerExists = False
                    MainStartup.ControllerExists27 = True
                    MainStartup.ControlMain27.Name = "ControlMain27"
                    NewTab = MainStartup.F4T27
                End If
            Else
                ' A missing file claims slot 27 directly.
                Controllernumber = 27
                ControllerExists = False
                MainStartup.ControllerExists27 = True
                NewTab = MainStartup.F4T27
            End If
        End If
        ' Slot 28 is tested only after slots 1 to 27 are taken. On success the list is copied back
        ' into ComPortArray28.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T28.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo28, "SettingsF4T28.XML")
                ' A False result makes 28 the controller number for everything that follows.
                If (CheckComArray.Formatch(SetupInfoTemp, 28) = False) Then
                    Controllernumber = 28
                    ControllerExists = False
                    MainStartup.ControllerExists28 = True
                    MainStartup.ControlMain28.Name = "ControlMain28"
                    NewTab = MainStartup.F4T28
                End If
            Else
                ' No SettingsF4T28.XML claims slot 28 with SettingsF4T27.XML in SetupInfoTemp.
                Controllernumber = 28
                ControllerExists = False
                MainStartup.ControllerExists28 = True
                NewTab = MainStartup.F4T28
            End If
        End If
        ' Slot 29 is reached with twenty-eight taken slots. Claiming it gives F4T_Num "29".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T29.XML")))) Then
                ' SetupInfoTemp holds slot 29's settings from here, claimed or not.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo29, "SettingsF4T29.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 29) = False) Then
                    Controllernumber = 29
                    ControllerExists = False
                    MainStartup.ControllerExists29 = True
                    MainStartup.ControlMain29.Name = "ControlMain29"
                    NewTab = MainStartup.F4T29
                End If
            Else
                ' A missing file frees slot 29. The Ethernet path later clears ControllerExists29.
                Controllernumber = 29
                ControllerExists = False
                MainStartup.ControllerExists29 = True
                NewTab = MainStartup.F4T29
            End If
        End If
        ' Slot 30 needs slots 1 to 29 taken. The placeholder name becomes "PM Name 30".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T30.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo30, "SettingsF4T30.XML")
                ' Formatch is asked with slot 30 and the file just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 30) = False) Then
                    Controllernumber = 30
                    ControllerExists = False
                    MainStartup.ControllerExists30 = True
                    MainStartup.ControlMain30.Name = "ControlMain30"
                    NewTab = MainStartup.F4T30
                End If
            Else
                ' With no SettingsF4T30.XML, slot 30 is claimed while SetupInfoTemp carries
                ' SettingsF4T29.XML.
                Controllernumber = 30
                ControllerExists = False
                MainStartup.ControllerExists30 = True
                NewTab = MainStartup.F4T30
            End If
        End If
        ' Slot 31 is tested only after thirty taken slots. It saves into grid row 30.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T31.XML")))) Then
                ' The read replaces SetupInfoTemp before the test.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo31, "SettingsF4T31.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 31) = False) Then
                    Controllernumber = 31
                    ControllerExists = False
                    MainStartup.ControllerExists31 = True
                    MainStartup.ControlMain31.Name = "ControlMain31"
                    NewTab = MainStartup.F4T31
                End If
            Else
                ' A missing file claims slot 31 without any Formatch call.
                Controllernumber = 31
                ControllerExists = False
                MainStartup.ControllerExists31 = True
                NewTab = MainStartup.F4T31
            End If
        End If
        ' Slot 32 is reached with slots 1 to 31 taken. Its tab goes to index 32 only if MainTab
        ' has more than 32 pages.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T32.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo32, "SettingsF4T32.XML")
                ' A True result sends the search on to slot 33.
                If (CheckComArray.Formatch(SetupInfoTemp, 32) = False) Then
                    Controllernumber = 32
                    ControllerExists = False
                    MainStartup.ControllerExists32 = True
                    MainStartup.ControlMain32.Name = "ControlMain32"
                    NewTab = MainStartup.F4T32
                End If
            Else
                ' No SettingsF4T32.XML claims slot 32, and SetupInfoTemp still holds
                ' SettingsF4T31.XML.
                Controllernumber = 32
                ControllerExists = False
                MainStartup.ControllerExists32 = True
                NewTab = MainStartup.F4T32
            End If
        End If
        ' Slot 33 needs thirty-two taken slots. On failure RemoveArray.Item gets 32.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T33.XML")))) Then
                ' Slot 33's settings replace SetupInfoTemp whatever the test returns.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo33, "SettingsF4T33.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 33) = False) Then
                    Controllernumber = 33
                    ControllerExists = False
                    MainStartup.ControllerExists33 = True
                    MainStartup.ControlMain33.Name = "ControlMain33"
                    NewTab = MainStartup.F4T33
                End If
            Else
                ' A missing file frees slot 33 directly.
                Controllernumber = 33
                ControllerExists = False
                MainStartup.ControllerExists33 = True
                NewTab = MainStartup.F4T33
            End If
        End If
        ' Slot 34 is tested only after slots 1 to 33 are taken. On success the list is copied back
        ' into ComPortArray34.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T34.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo34, "SettingsF4T34.XML")
                ' Formatch gets the number 34 and the file just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 34) = False) Then
                    Controllernumber = 34
                    ControllerExists = False
                    MainStartup.ControllerExists34 = True
                    MainStartup.ControlMain34.Name = "ControlMain34"
                    NewTab = MainStartup.F4T34
                End If
            Else
                ' With no SettingsF4T34.XML, slot 34 is claimed with SettingsF4T33.XML in
                ' SetupInfoTemp.
                Controllernumber = 34
                ControllerExists = False
                MainStartup.ControllerExists34 = True
                NewTab = MainStartup.F4T34
            End If
        End If
        ' Slot 35 is reached with thirty-four taken slots. The placeholder name becomes "PM Name
        ' 35".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T35.XML")))) Then
                ' This read comes before Formatch, so its contents pass on either way.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo35, "SettingsF4T35.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 35) = False) Then
                    Controllernumber = 35
                    ControllerExists = False
                    MainStartup.ControllerExists35 = True
                    MainStartup.ControlMain35.Name = "ControlMain35"
                    NewTab = MainStartup.F4T35
                End If
            Else
                ' A missing file claims slot 35. Serial adds keep ControllerExists35 True.
                Controllernumber = 35
                ControllerExists = False
                MainStartup.ControllerExists35 = True
                NewTab = MainStartup.F4T35
            End If
        End If
        ' Slot 36 needs slots 1 to 35 taken. It saves into grid row 35.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T36.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo36, "SettingsF4T36.XML")
                ' A False result ends the search at slot 36.
                If (CheckComArray.Formatch(SetupInfoTemp, 36) = False) Then
                    Controllernumber = 36
                    ControllerExists = False
                    MainStartup.ControllerExists36 = True
                    MainStartup.ControlMain36.Name = "ControlMain36"
                    NewTab = MainStartup.F4T36
                End If
            Else
                ' No SettingsF4T36.XML frees slot 36 while SetupInfoTemp holds SettingsF4T35.XML.
                Controllernumber = 36
                ControllerExists = False
                MainStartup.ControllerExists36 = True
                NewTab = MainStartup.F4T36
            End If
        End If
        ' Slot 37 is tested only after thirty-six taken slots. Claiming it gives F4T_Num "37".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T37.XML")))) Then
                ' SetupInfoTemp takes slot 37's settings before the test.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo37, "SettingsF4T37.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 37) = False) Then
                    Controllernumber = 37
                    ControllerExists = False
                    MainStartup.ControllerExists37 = True
                    MainStartup.ControlMain37.Name = "ControlMain37"
                    NewTab = MainStartup.F4T37
                End If
            Else
                ' A missing file claims slot 37 without a Formatch call.
                Controllernumber = 37
                ControllerExists = False
                MainStartup.ControllerExists37 = True
                NewTab = MainStartup.F4T37
            End If
        End If
        ' Slot 38 is reached with slots 1 to 37 taken. On success the list is copied back into
        ' ComPortArray38.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T38.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo38, "SettingsF4T38.XML")
                ' Formatch is asked with slot 38 and the file just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 38) = False) Then
                    Controllernumber = 38
                    ControllerExists = False
                    MainStartup.ControllerExists38 = True
                    MainStartup.ControlMain38.Name = "ControlMain38"
                    NewTab = MainStartup.F4T38
                End If
            Else
                ' With no SettingsF4T38.XML, slot 38 is claimed and SetupInfoTemp carries
                ' SettingsF4T37.XML.
                Controllernumber = 38
                ControllerExists = False
                MainStartup.ControllerExists38 = True
                NewTab = MainStartup.F4T38
            End If
        End If
        ' Slot 39 needs thirty-eight taken slots. On failure RemoveArray.Item gets 38.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T39.XML")))) Then
                ' The read replaces SetupInfoTemp, claimed or not.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo39, "SettingsF4T39.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 39) = False) Then
                    Controllernumber = 39
                    ControllerExists = False
                    MainStartup.ControllerExists39 = True
                    MainStartup.ControlMain39.Name = "ControlMain39"
                    NewTab = MainStartup.F4T39
                End If
            Else
                ' A missing file frees slot 39. The Ethernet path later clears ControllerExists39.
                Controllernumber = 39
                ControllerExists = False
                MainStartup.ControllerExists39 = True
                NewTab = MainStartup.F4T39
            End If
        End If
        ' Slot 40 is tested only after slots 1 to 39 are taken. The placeholder name becomes "PM
        ' Name 40".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T40.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo40, "SettingsF4T40.XML")
                ' A True result moves on to slot 41.
                If (CheckComArray.Formatch(SetupInfoTemp, 40) = False) Then
                    Controllernumber = 40
                    ControllerExists = False
                    MainStartup.ControllerExists40 = True
                    MainStartup.ControlMain40.Name = "ControlMain40"
                    NewTab = MainStartup.F4T40
                End If
            Else
                ' No SettingsF4T40.XML claims slot 40 with SettingsF4T39.XML in SetupInfoTemp.
                Controllernumber = 40
                ControllerExists = False
                MainStartup.ControllerExists40 = True
                NewTab = MainStartup.F4T40
            End If
        End If
        ' Slot 41 is reached with forty taken slots. It saves into grid row 40.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T41.XML")))) Then
                ' This read comes before the test, so slot 41's settings pass on either way.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo41, "SettingsF4T41.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 41) = False) Then
                    Controllernumber = 41
                    ControllerExists = False
                    MainStartup.ControllerExists41 = True
                    MainStartup.ControlMain41.Name = "ControlMain41"
                    NewTab = MainStartup.F4T41
                End If
            Else
                ' A missing file claims slot 41 directly.
                Controllernumber = 41
                ControllerExists = False
                MainStartup.ControllerExists41 = True
                NewTab = MainStartup.F4T41
            End If
        End If
        ' Slot 42 needs slots 1 to 41 taken. Its tab goes to index 42 only if MainTab has more
        ' than 42 pages; otherwise it is appended.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T42.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo42, "SettingsF4T42.XML")
                ' Formatch gets the number 42 with the settings just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 42) = False) Then
                    Controllernumber = 42
                    ControllerExists = False
                    MainStartup.ControllerExists42 = True
                    MainStartup.ControlMain42.Name = "ControlMain42"
                    NewTab = MainStartup.F4T42
                End If
            Else
                ' With no SettingsF4T42.XML, slot 42 is free while SetupInfoTemp holds
                ' SettingsF4T41.XML.
                Controllernumber = 42
                ControllerExists = False
                MainStartup.ControllerExists42 = True
                NewTab = MainStartup.F4T42
            End If
        End If
        ' Slot 43 is tested only after forty-two taken slots. On success the list goes back into
        ' ComPortArray43.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T43.XML")))) Then
                ' SetupInfoTemp is replaced by slot 43's settings before the test.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo43, "SettingsF4T43.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 43) = False) Then
                    Controllernumber = 43
                    ControllerExists = False
                    MainStartup.ControllerExists43 = True
                    MainStartup.ControlMain43.Name = "ControlMain43"
                    NewTab = MainStartup.F4T43
                End If
            Else
                ' A missing file claims slot 43 without a Formatch call.
                Controllernumber = 43
                ControllerExists = False
                MainStartup.ControllerExists43 = True
                NewTab = MainStartup.F4T43
            End If
        End If
        ' Slot 44 is reached with slots 1 to 43 taken. Claiming it gives F4T_Num "44".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T44.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo44, "SettingsF4T44.XML")
                ' A False result makes 44 the controller number used from here on.
                If (CheckComArray.Formatch(SetupInfoTemp, 44) = False) Then
                    Controllernumber = 44
                    ControllerExists = False
                    MainStartup.ControllerExists44 = True
                    MainStartup.ControlMain44.Name = "ControlMain44"
                    NewTab = MainStartup.F4T44
                End If
            Else
                ' No SettingsF4T44.XML claims slot 44, and SetupInfoTemp keeps SettingsF4T43.XML.
                Controllernumber = 44
                ControllerExists = False
                MainStartup.ControllerExists44 = True
                NewTab = MainStartup.F4T44
            End If
        End If
        ' Slot 45 needs forty-four taken slots. The placeholder name becomes "PM Name 45".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T45.XML")))) Then
                ' The read replaces SetupInfoTemp whatever Formatch returns.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo45, "SettingsF4T45.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 45) = False) Then
                    Controllernumber = 45
                    ControllerExists = False
                    MainStartup.ControllerExists45 = True
                    MainStartup.ControlMain45.Name = "ControlMain45"
                    NewTab = MainStartup.F4T45
                End If
            Else
                ' A missing file frees slot 45. Serial adds leave ControllerExists45 set.
                Controllernumber = 45
                ControllerExists = False
                MainStartup.ControllerExists45 = True
                NewTab = MainStartup.F4T45
            End If
        End If
        ' Slot 46 is tested only after slots 1 to 45 are taken. On failure RemoveArray.Item gets
        ' 45.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T46.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo46, "SettingsF4T46.XML")
                ' Formatch is asked with slot 46 and the file just read.
                If (CheckComArray.Formatch(SetupInfoTemp, 46) = False) Then
                    Controllernumber = 46
                    ControllerExists = False
                    MainStartup.ControllerExists46 = True
                    MainStartup.ControlMain46.Name = "ControlMain46"
                    NewTab = MainStartup.F4T46
                End If
            Else
                ' With no SettingsF4T46.XML, slot 46 is claimed with SettingsF4T45.XML in
                ' SetupInfoTemp.
                Controllernumber = 46
                ControllerExists = False
                MainStartup.ControllerExists46 = True
                NewTab = MainStartup.F4T46
            End If
        End If
        ' Slot 47 is reached with forty-six taken slots. It saves into grid row 46.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T47.XML")))) Then
                ' Slot 47's settings reach SetupInfoTemp before the test.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo47, "SettingsF4T47.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 47) = False) Then
                    Controllernumber = 47
                    ControllerExists = False
                    MainStartup.ControllerExists47 = True
                    MainStartup.ControlMain47.Name = "ControlMain47"
                    NewTab = MainStartup.F4T47
                End If
            Else
                ' A missing file claims slot 47 directly.
                Controllernumber = 47
                ControllerExists = False
                MainStartup.ControllerExists47 = True
                NewTab = MainStartup.F4T47
            End If
        End If
        ' Slot 48 needs slots 1 to 47 taken. On success the list is copied back into
        ' ComPortArray48.
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T48.XML")))) Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo48, "SettingsF4T48.XML")
                ' A True result leaves only slots 49 and 50 to test.
                If (CheckComArray.Formatch(SetupInfoTemp, 48) = False) Then
                    Controllernumber = 48
                    ControllerExists = False
                    MainStartup.ControllerExists48 = True
                    MainStartup.ControlMain48.Name = "ControlMain48"
                    NewTab = MainStartup.F4T48
                End If
            Else
                ' No SettingsF4T48.XML frees slot 48 while SetupInfoTemp holds SettingsF4T47.XML.
                Controllernumber = 48
                ControllerExists = False
                MainStartup.ControllerExists48 = True
                NewTab = MainStartup.F4T48
            End If
        End If
        ' Slot 49 is tested only after forty-eight taken slots. Claiming it gives F4T_Num "49".
        If (ControllerExists = True) Then
            If (File.Exists((directorys & ("\SettingsF4T49.XML")))) Then
                ' The read replaces SetupInfoTemp before Formatch runs.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo49, "SettingsF4T49.XML")
                If (CheckComArray.Formatch(SetupInfoTemp, 49) = False) Then
                    Controllernumber = 49
                    ControllerExists = False
                    MainStartup.ControllerExists49 = True
                    MainStartup.ControlMain49.Name = "ControlMain49"
                    NewTab = MainStartup.F4T49
                End If
            Else
                ' A missing file claims slot 49. The Ethernet path later clears
                ' ControllerExists49.
                Controllernumber = 49
                ControllerExists = False
                MainStartup.ControllerExists49 = True
                NewTab = MainStartup.F4T49
            End If
        End If
        ' Slot 50 is the last; if it is taken too, no slot is claimed and Controllernumber keeps
        ' the row-count value.
        If (ControllerExists = True) Then
            ' Slot 50 is reached only when slots 1 to 49 are all taken.
            If (File.Exists((directorys & ("\SettingsF4T50.XML")))) Then
                ' If slot 50 is also taken, SetupInfoTemp ends the search holding
                ' SettingsF4T50.XML, and that is what SelectForm.Used receives.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo50, "SettingsF4T50.XML")
                ' A True result here leaves no slot claimed, so the row-count number and the
                ' earlier NewTab are used.
                If (CheckComArray.Formatch(SetupInfoTemp, 50) = False) Then
                    Controllernumber = 50
                    ControllerExists = False
                    MainStartup.ControllerExists50 = True
                    MainStartup.ControlMain50.Name = "ControlMain50"
                    NewTab = MainStartup.F4T50
                End If
            Else
                ' No SettingsF4T50.XML claims the last slot, with SettingsF4T49.XML in
                ' SetupInfoTemp.
                Controllernumber = 50
                ControllerExists = False
                MainStartup.ControllerExists50 = True
                NewTab = MainStartup.F4T50
            End If
        End If

        ' Cleared here as well, since the flag is still True when no slot was claimed.
        ControllerExists = False
        ' Slot number as text, for example "7" for slot 7.
        Dim F4T_Num As String = Controllernumber.ToString
        ' The objects passed here are the ones every later step uses for this slot. This first
        ' call runs before the port fields of SetupInfoTemp are changed.
        SelectForm.Used(F4T_Num, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileSetupName, Tune, UnitDataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' ModbusRTUCkBx chooses serial or Ethernet both here and in the address and baud setup
        ' further down.
        If (ModbusRTUCkBx.Checked) Then
            ' Keeps only the port number, for example "COM4" becomes "4". SelectedItem must not be
            ' Nothing here, or ToString throws.
            Dim newcomport As String = PortCmboBx.SelectedItem.ToString.Replace("COM", "")
            ' ComType is set only on the serial path. On Ethernet it keeps whatever value
            ' SetupInfoTemp already carried.
            SetupInfoTemp.ComType = True
            ' A non-zero result from PortCheck is stored as ComPortNumber; only a zero result
            ' stores the port text in ComPort.
            NewPortNumber = Duplicate.PortCheck(newcomport)
            ' For example, if PortCheck returns 2 for "4", ComPortNumber becomes 2 and ComPort
            ' keeps its earlier text. A result of 0 stores "4" in ComPort instead.
            If (NewPortNumber <> 0) Then
                ' This number can still be replaced by the gateway choice below and by the digits
                ' of ComPort.Name.
                SetupInfoTemp.ComPortNumber = NewPortNumber
            Else
                SetupInfoTemp.ComPort = newcomport
            End If
        End If
        If RuiCkBx.Checked = True Then
            ' "Add New RUI" is the list entry for a new gateway; only an existing entry points
            ' ComPortNumber at SelectedRUI.
            If (RuiNameLstBx.SelectedIndex <> -1) AndAlso (RuiNameLstBx.SelectedItem.ToString <> "Add New RUI") Then     'Ethernet Rui
                ' SelectedRUI replaces any number from PortCheck. It is in turn replaced at the
                ' Regex step when ComPort.Name holds a digit.
                SetupInfoTemp.ComPortNumber = SelectedRUI
            End If

        End If
        ' The same value as before, because Controllernumber does not change between the two
        ' SelectForm.Used calls.
        F4T_Num = Controllernumber.ToString
        ' Called again with the same slot number, now that the port fields above are set.
        SelectForm.Used(F4T_Num, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileSetupName, Tune, UnitDataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        ' The result of IsConnected is not used here.
        ComPort.IsConnected()
        Dim counter As Int32 = 0
        ' The port slot is built from every digit in ComPort.Name, in order; "ComPort12" gives 12.
        ' A name with no digit leaves counter at 0. Zero matches no case below, so no port list is
        ' updated. More digits than Int32 can hold make Parse throw.
        If Regex.IsMatch(ComPort.Name, "\d") Then        ' this matches any digit
            ' Digits are joined across the whole name, so a name such as A1B2 gives 12, not 1 or
            ' 2.
            counter = Int32.Parse(Regex.Replace(ComPort.Name, "[^\d]", "")) ' this removes any non-digit
            ' This step comes after the PortCheck and gateway steps, so when the name holds a
            ' digit this number replaces both.
            SetupInfoTemp.ComPortNumber = counter
        End If
        ' Each port slot keeps a list of the controller slots sharing it, with 0 marking an unused
        ' entry. The new slot goes into the first 0 entry; a list with no 0 entry is left
        ' unchanged.
        Select Case counter
            ' Port 1: LastSerialComs1 records this slot as the newest on the port, and the slot
            ' then joins the list. For example, the list 3, 0, 0 with slot 8 becomes 3, 8, 0.
            Case 1
                MainStartup.LastSerialComs1 = Controllernumber
                For j = 0 To MainStartup.ComPortArray1.Length - 1
                    If MainStartup.ComPortArray1(j) = 0 Then
                        MainStartup.ComPortArray1(j) = Controllernumber
                        Exit For
                    End If
                Next
                ' The copy length is the destination length, so each MainStartup port list must be
                ' at least as long as SetupInfoTemp.ComPortArray or Array.Copy throws.
                Array.Copy(MainStartup.ComPortArray1, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 2 takes the same steps. The loop does not check whether the slot is already
            ' listed; it only looks for the first 0.
            Case 2
                MainStartup.LastSerialComs2 = Controllernumber
                For j = 0 To MainStartup.ComPortArray2.Length - 1
                    If MainStartup.ComPortArray2(j) = 0 Then
                        MainStartup.ComPortArray2(j) = Controllernumber
                        Exit For
                    End If
                Next
                ' After the copy, SetupInfoTemp.ComPortArray mirrors the port 2 list, which is
                ' what the later saves write.
                Array.Copy(MainStartup.ComPortArray2, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 3: if the list has no 0 left, the slot is not recorded, but LastSerialComs3
            ' still names it.
            Case 3
                MainStartup.LastSerialComs3 = Controllernumber
                For j = 0 To MainStartup.ComPortArray3.Length - 1
                    If MainStartup.ComPortArray3(j) = 0 Then
                        MainStartup.ComPortArray3(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray3, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 4 takes the same steps. It is the last port that the failure rollback handles
            ' with its own loop.
            Case 4
                MainStartup.LastSerialComs4 = Controllernumber
                For j = 0 To MainStartup.ComPortArray4.Length - 1
                    If MainStartup.ComPortArray4(j) = 0 Then
                        MainStartup.ComPortArray4(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray4, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 5 is the last case without an existing flag: LastSerialComs5 and the list
            ' change, but ControllerExists5 does not.
            Case 5
                MainStartup.LastSerialComs5 = Controllernumber
                For j = 0 To MainStartup.ComPortArray5.Length - 1
                    If MainStartup.ComPortArray5(j) = 0 Then
                        MainStartup.ComPortArray5(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray5, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 6
                ' Cases 6 to 50 also set the existing flag of the slot numbered by the port; cases
                ' 1 to 5 do not.
                MainStartup.ControllerExists6 = True
                MainStartup.LastSerialComs6 = Controllernumber
                For j = 0 To MainStartup.ComPortArray6.Length - 1
                    If MainStartup.ComPortArray6(j) = 0 Then
                        MainStartup.ComPortArray6(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray6, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 7 marks slot 7 as existing whatever slot this controller got. Slot 3 on port 7
            ' ends up with both ControllerExists3, from the search, and ControllerExists7 set.
            Case 7
                MainStartup.ControllerExists7 = True
                MainStartup.LastSerialComs7 = Controllernumber
                For j = 0 To MainStartup.ComPortArray7.Length - 1
                    If MainStartup.ComPortArray7(j) = 0 Then
                        MainStartup.ComPortArray7(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray7, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 8
                MainStartup.ControllerExists8 = True
                MainStartup.LastSerialComs8 = Controllernumber
                For j = 0 To MainStartup.ComPortArray8.Length - 1
                    If MainStartup.ComPortArray8(j) = 0 Then
                        MainStartup.ComPortArray8(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray8, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 9
                MainStartup.ControllerExists9 = True
                MainStartup.LastSerialComs9 = Controllernumber
                For j = 0 To MainStartup.ComPortArray9.Length - 1
                    If MainStartup.ComPortArray9(j) = 0 Then
                        MainStartup.ComPortArray9(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray9, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 10: when slot 10 itself is on port 10, this sets the same flag the search set,
            ' and on Ethernet the final Select clears it again.
            Case 10
                MainStartup.ControllerExists10 = True
                MainStartup.LastSerialComs10 = Controllernumber
                For j = 0 To MainStartup.ComPortArray10.Length - 1
                    If MainStartup.ComPortArray10(j) = 0 Then
                        MainStartup.ComPortArray10(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray10, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 11
                MainStartup.ControllerExists11 = True
                MainStartup.LastSerialComs11 = Controllernumber
                For j = 0 To MainStartup.ComPortArray11.Length - 1
                    If MainStartup.ComPortArray11(j) = 0 Then
                        MainStartup.ComPortArray11(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray11, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 12
                MainStartup.ControllerExists12 = True
                MainStartup.LastSerialComs12 = Controllernumber
                For j = 0 To MainStartup.ComPortArray12.Length - 1
                    If MainStartup.ComPortArray12(j) = 0 Then
                        MainStartup.ComPortArray12(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray12, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 13
                MainStartup.ControllerExists13 = True
                MainStartup.LastSerialComs13 = Controllernumber
                For j = 0 To MainStartup.ComPortArray13.Length - 1
                    If MainStartup.ComPortArray13(j) = 0 Then
                        MainStartup.ComPortArray13(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray13, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 14
                MainStartup.ControllerExists14 = True
                MainStartup.LastSerialComs14 = Controllernumber
                For j = 0 To MainStartup.ComPortArray14.Length - 1
                    If MainStartup.ComPortArray14(j) = 0 Then
                        MainStartup.ComPortArray14(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray14, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 15: every add on this port overwrites LastSerialComs15 with the slot just
            ' added.
            Case 15
                MainStartup.ControllerExists15 = True
                MainStartup.LastSerialComs15 = Controllernumber
                For j = 0 To MainStartup.ComPortArray15.Length - 1
                    If MainStartup.ComPortArray15(j) = 0 Then
                        MainStartup.ComPortArray15(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray15, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 16
                MainStartup.ControllerExists16 = True
                MainStartup.LastSerialComs16 = Controllernumber
                For j = 0 To MainStartup.ComPortArray16.Length - 1
                    If MainStartup.ComPortArray16(j) = 0 Then
                        MainStartup.ComPortArray16(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray16, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 17
                MainStartup.ControllerExists17 = True
                MainStartup.LastSerialComs17 = Controllernumber
                For j = 0 To MainStartup.ComPortArray17.Length - 1
                    If MainStartup.ComPortArray17(j) = 0 Then
                        MainStartup.ComPortArray17(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray17, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 18
                MainStartup.ControllerExists18 = True
                MainStartup.LastSerialComs18 = Controllernumber
                For j = 0 To MainStartup.ComPortArray18.Length - 1
                    If MainStartup.ComPortArray18(j) = 0 Then
                        MainStartup.ComPortArray18(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray18, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 19
                MainStartup.ControllerExists19 = True
                MainStartup.LastSerialComs19 = Controllernumber
                For j = 0 To MainStartup.ComPortArray19.Length - 1
                    If MainStartup.ComPortArray19(j) = 0 Then
                        MainStartup.ComPortArray19(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray19, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 20
                MainStartup.ControllerExists20 = True
                MainStartup.LastSerialComs20 = Controllernumber
                For j = 0 To MainStartup.ComPortArray20.Length - 1
                    If MainStartup.ComPortArray20(j) = 0 Then
                        MainStartup.ComPortArray20(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray20, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 21
                MainStartup.ControllerExists21 = True
                MainStartup.LastSerialComs21 = Controllernumber
                For j = 0 To MainStartup.ComPortArray21.Length - 1
                    If MainStartup.ComPortArray21(j) = 0 Then
                        MainStartup.ComPortArray21(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray21, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 22
                MainStartup.ControllerExists22 = True
                MainStartup.LastSerialComs22 = Controllernumber
                For j = 0 To MainStartup.ComPortArray22.Length - 1
                    If MainStartup.ComPortArray22(j) = 0 Then
                        MainStartup.ComPortArray22(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray22, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 23
                MainStartup.ControllerExists23 = True
                MainStartup.LastSerialComs23 = Controllernumber
                For j = 0 To MainStartup.ComPortArray23.Length - 1
                    If MainStartup.ComPortArray23(j) = 0 Then
                        MainStartup.ComPortArray23(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray23, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 24
                MainStartup.ControllerExists24 = True
                MainStartup.LastSerialComs24 = Controllernumber
                For j = 0 To MainStartup.ComPortArray24.Length - 1
                    If MainStartup.ComPortArray24(j) = 0 Then
                        MainStartup.ComPortArray24(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray24, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 25
                MainStartup.ControllerExists25 = True
                MainStartup.LastSerialComs25 = Controllernumber
                For j = 0 To MainStartup.ComPortArray25.Length - 1
                    If MainStartup.ComPortArray25(j) = 0 Then
                        MainStartup.ComPortArray25(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray25, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 26
                MainStartup.ControllerExists26 = True
                MainStartup.LastSerialComs26 = Controllernumber
                For j = 0 To MainStartup.ComPortArray26.Length - 1
                    If MainStartup.ComPortArray26(j) = 0 Then
                        MainStartup.ComPortArray26(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray26, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 27
                MainStartup.ControllerExists27 = True
                MainStartup.LastSerialComs27 = Controllernumber
                For j = 0 To MainStartup.ComPortArray27.Length - 1
                    If MainStartup.ComPortArray27(j) = 0 Then
                        MainStartup.ComPortArray27(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray27, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 28
                MainStartup.ControllerExists28 = True
                MainStartup.LastSerialComs28 = Controllernumber
                For j = 0 To MainStartup.ComPortArray28.Length - 1
                    If MainStartup.ComPortArray28(j) = 0 Then
                        MainStartup.ComPortArray28(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray28, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 29
                MainStartup.ControllerExists29 = True
                MainStartup.LastSerialComs29 = Controllernumber
                For j = 0 To MainStartup.ComPortArray29.Length - 1
                    If MainStartup.ComPortArray29(j) = 0 Then
                        MainStartup.ComPortArray29(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray29, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 30 takes the same steps. The shared list copied here is the one written back
            ' after a successful poll.
            Case 30
                MainStartup.ControllerExists30 = True
                MainStartup.LastSerialComs30 = Controllernumber
                For j = 0 To MainStartup.ComPortArray30.Length - 1
                    If MainStartup.ComPortArray30(j) = 0 Then
                        MainStartup.ComPortArray30(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray30, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 31
                MainStartup.ControllerExists31 = True
                MainStartup.LastSerialComs31 = Controllernumber
                For j = 0 To MainStartup.ComPortArray31.Length - 1
                    If MainStartup.ComPortArray31(j) = 0 Then
                        MainStartup.ComPortArray31(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray31, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 32
                MainStartup.ControllerExists32 = True
                MainStartup.LastSerialComs32 = Controllernumber
                For j = 0 To MainStartup.ComPortArray32.Length - 1
                    If MainStartup.ComPortArray32(j) = 0 Then
                        MainStartup.ComPortArray32(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray32, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 33
                MainStartup.ControllerExists33 = True
                MainStartup.LastSerialComs33 = Controllernumber
                For j = 0 To MainStartup.ComPortArray33.Length - 1
                    If MainStartup.ComPortArray33(j) = 0 Then
                        MainStartup.ComPortArray33(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray33, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 34
                MainStartup.ControllerExists34 = True
                MainStartup.LastSerialComs34 = Controllernumber
                For j = 0 To MainStartup.ComPortArray34.Length - 1
                    If MainStartup.ComPortArray34(j) = 0 Then
                        MainStartup.ComPortArray34(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray34, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 35
                MainStartup.ControllerExists35 = True
                MainStartup.LastSerialComs35 = Controllernumber
                For j = 0 To MainStartup.ComPortArray35.Length - 1
                    If MainStartup.ComPortArray35(j) = 0 Then
                        MainStartup.ComPortArray35(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray35, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 36
                MainStartup.ControllerExists36 = True
                MainStartup.LastSerialComs36 = Controllernumber
                For j = 0 To MainStartup.ComPortArray36.Length - 1
                    If MainStartup.ComPortArray36(j) = 0 Then
                        MainStartup.ComPortArray36(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray36, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 37
                MainStartup.ControllerExists37 = True
                MainStartup.LastSerialComs37 = Controllernumber
                For j = 0 To MainStartup.ComPortArray37.Length - 1
                    If MainStartup.ComPortArray37(j) = 0 Then
                        MainStartup.ComPortArray37(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray37, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 38
                MainStartup.ControllerExists38 = True
                MainStartup.LastSerialComs38 = Controllernumber
                For j = 0 To MainStartup.ComPortArray38.Length - 1
                    If MainStartup.ComPortArray38(j) = 0 Then
                        MainStartup.ComPortArray38(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray38, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 39
                MainStartup.ControllerExists39 = True
                MainStartup.LastSerialComs39 = Controllernumber
                For j = 0 To MainStartup.ComPortArray39.Length - 1
                    If MainStartup.ComPortArray39(j) = 0 Then
                        MainStartup.ComPortArray39(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray39, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 40
                MainStartup.ControllerExists40 = True
                MainStartup.LastSerialComs40 = Controllernumber
                For j = 0 To MainStartup.ComPortArray40.Length - 1
                    If MainStartup.ComPortArray40(j) = 0 Then
                        MainStartup.ComPortArray40(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray40, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 41
                MainStartup.ControllerExists41 = True
                MainStartup.LastSerialComs41 = Controllernumber
                For j = 0 To MainStartup.ComPortArray41.Length - 1
                    If MainStartup.ComPortArray41(j) = 0 Then
                        MainStartup.ComPortArray41(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray41, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 42
                MainStartup.ControllerExists42 = True
                MainStartup.LastSerialComs42 = Controllernumber
                For j = 0 To MainStartup.ComPortArray42.Length - 1
                    If MainStartup.ComPortArray42(j) = 0 Then
                        MainStartup.ComPortArray42(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray42, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 43
                MainStartup.ControllerExists43 = True
                MainStartup.LastSerialComs43 = Controllernumber
                For j = 0 To MainStartup.ComPortArray43.Length - 1
                    If MainStartup.ComPortArray43(j) = 0 Then
                        MainStartup.ComPortArray43(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray43, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 44
                MainStartup.ControllerExists44 = True
                MainStartup.LastSerialComs44 = Controllernumber
                For j = 0 To MainStartup.ComPortArray44.Length - 1
                    If MainStartup.ComPortArray44(j) = 0 Then
                        MainStartup.ComPortArray44(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray44, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 45
                MainStartup.ControllerExists45 = True
                MainStartup.LastSerialComs45 = Controllernumber
                For j = 0 To MainStartup.ComPortArray45.Length - 1
                    If MainStartup.ComPortArray45(j) = 0 Then
                        MainStartup.ComPortArray45(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray45, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 46
                MainStartup.ControllerExists46 = True
                MainStartup.LastSerialComs46 = Controllernumber
                For j = 0 To MainStartup.ComPortArray46.Length - 1
                    If MainStartup.ComPortArray46(j) = 0 Then
                        MainStartup.ComPortArray46(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray46, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 47
                MainStartup.ControllerExists47 = True
                MainStartup.LastSerialComs47 = Controllernumber
                For j = 0 To MainStartup.ComPortArray47.Length - 1
                    If MainStartup.ComPortArray47(j) = 0 Then
                        MainStartup.ComPortArray47(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray47, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 48
                MainStartup.ControllerExists48 = True
                MainStartup.LastSerialComs48 = Controllernumber
                For j = 0 To MainStartup.ComPortArray48.Length - 1
                    If MainStartup.ComPortArray48(j) = 0 Then
                        MainStartup.ComPortArray48(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray48, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 49
                MainStartup.ControllerExists49 = True
                MainStartup.LastSerialComs49 = Controllernumber
                For j = 0 To MainStartup.ComPortArray49.Length - 1
                    If MainStartup.ComPortArray49(j) = 0 Then
                        MainStartup.ComPortArray49(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray49, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Port 50 is the highest handled. A larger number from the name, such as 51, matches
            ' no case and changes no list or flag, though ComPortNumber stays 51.
            Case 50
                MainStartup.ControllerExists50 = True
                MainStartup.LastSerialComs50 = Controllernumber
                For j = 0 To MainStartup.ComPortArray50.Length - 1
                    If MainStartup.ComPortArray50(j) = 0 Then
                        MainStartup.ComPortArray50(j) = Controllernumber
                        Exit For
                    End If
                Next
                Array.Copy(MainStartup.ComPortArray50, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
        End Select

        ' Only the untouched placeholder gets a number; "PM Name" for slot 3 becomes "PM Name 3".
        ' Any typed name is kept.
        If NameTxtBx.Text = "PM Name" Then
            NameTxtBx.Text = "PM Name " + Controllernumber.ToString
        End If
        ' First of several saves; the serial branch saves again, and two more saves follow before
        ' polling starts.
        Call SaveSettings.PMSaveSetupValues(SetupInfoTemp, ControlMain, Me)

        ' IPaddr keeps the label text as it is now, before the default fallback below. An empty
        ' label leaves IPaddr empty even though the label then shows the default.
        GlobalVariables.IPaddr = IPLabel.Text
        ' The password box is emptied on every press, serial or Ethernet.
        Password.TextBox1.Text = ""
        If ModbusRTUCkBx.Checked = False Then
            ' The label gets its own text back, so this assignment changes nothing by itself.
            IPLabel.Text = GlobalVariables.IPaddr
            ' An empty label falls back to a fixed default address, which is also written back to
            ' the label.
            If IPLabel.Text = "" Then IPLabel.Text = "192.168.0.222"
            Dim netaddr() As String
            ' The address needs four dot-separated parts. Fewer parts or a non-number throws, and
            ' the handler below catches it. The timeout and Ethernet connection type are set after
            ' the parsing, so a bad address leaves them unset. Each part is parsed as a plain
            ' Int32, so a part above 255 is accepted.
            netaddr = IPLabel.Text.Split(".")
            Try
                ' Parts are applied in order, so a failure at the third part leaves IPAddr1 and
                ' IPAddr2 updated and the others as they were.
                ComPort.IPAddr1 = Int32.Parse(netaddr(0))
                ComPort.IPAddr2 = Int32.Parse(netaddr(1))
                ComPort.IPAddr3 = Int32.Parse(netaddr(2))
                ComPort.IPAddr4 = Int32.Parse(netaddr(3))
                ' This is the same 5000 timeout and TCP_IP connection type that CheckF4TConnection
                ' sets.
                ComPort.ConnectTimeout = 5000
                ComPort.Connection = MBAXPLib.enumConnection.TCP_IP
            Catch
                ' After the message the handler carries on, and the controller is still saved and
                ' polled with whatever ComPort settings remain.
                MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            End Try
            ' Ethernet uses network address 1 at this point; the value is overwritten from the
            ' NetworkAddr box before the final save below.
            SetupInfoTemp.NetworkAddr = 1
            ' The Ethernet path clears the existing flag set for this slot during the search; the
            ' serial path leaves it set.
            Select Case Controllernumber
                ' For example, Ethernet slot 4 ends this handler with ControllerExists4 False,
                ' although the search set it True.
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
            ' The NetworkAddr box must hold a whole number in the Int16 range. Empty or
            ' non-numeric text throws here, and nothing in this handler catches it.
            SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)
            ' Index 0 of a visible baud box selects 19200; every other case, including a hidden
            ' box, selects 9600. The driver code and the saved rate come in pairs, 7 with 19200
            ' and 5 with 9600, so change both together.
            If BaudRateCmboBx.SelectedIndex = 0 And BaudRateCmboBx.Visible Then
                ComPort.BaudRate = 7
                SetupInfoTemp.BaudRate = 19200
            Else
                ComPort.BaudRate = 5
                SetupInfoTemp.BaudRate = 9600
            End If
            ' These four fixed driver settings are written on every serial add, before the
            ' connection is pointed at the port.
            ComPort.ProtocolMode = 0
            ComPort.Parity = 0
            ComPort.StopBits = 0
            ComPort.DataBits = 1
            ' The connection uses the port stored in SetupInfoTemp.ComPort. That is the text
            ' chosen in PortCmboBx only when PortCheck returned 0.
            ComPort.Connection = SetupInfoTemp.ComPort
            ' All controllers share MainStartup.PollDelay as the delay between polls.
            ComPort.DelayBetweenPoll = MainStartup.PollDelay
            ' Second save. On this path SetupInfoTemp now carries the network address, baud rate
            ' and port.
            Call SaveSettings.PMSaveSetupValues(SetupInfoTemp, ControlMain, Me)

        End If
        ' Grid rows are zero-based while slots start at 1, so slot 3 uses row 2.
        SetupInfoTemp.F4TRowNumber = Controllernumber - 1
        ' F4tNumber later picks which MainStartup port list receives the shared list after a
        ' successful add.
        SetupInfoTemp.F4tNumber = Controllernumber
        ' RuiUsed1 is not set in this handler, so whether an offset applies depends on the value
        ' SetupInfoTemp already holds, not on RuiCkBx.
        If SetupInfoTemp.RuiUsed1 = False Then
            ' Without a gateway the offset is 0, and that 0 is what SaveAdresses receives.
            SetupInfoTemp.RuiOffset = 0
        Else
            ' The register offset is the chosen offset index times MainStartup.OffsetValue; index
            ' 2 with an OffsetValue of 1000 gives 2000. With no selection SelectedIndex is -1 and
            ' the offset comes out negative.
            SetupInfoTemp.RuiOffset = OffsetLstBx.SelectedIndex * MainStartup.OffsetValue
            ' A visible baud box stores its index as the gateway baud choice. A hidden box reuses
            ' the stored choice, 0 for 19200 and 1 for 9600. Any other stored value leaves
            ' BaudRate as it was.
            If BaudRateCmboBx.Visible Then
                ' Only the shared menu value changes in this branch. SetupInfoTemp.BaudRate keeps
                ' what the serial branch set, or its earlier value on Ethernet.
                MainStartup.Menus.RuiBaudRate = BaudRateCmboBx.SelectedIndex
            Else
                Select Case MainStartup.Menus.RuiBaudRate
                    Case 0
                        SetupInfoTemp.BaudRate = 19200
                    Case 1
                        SetupInfoTemp.BaudRate = 9600
                End Select
            End If
        End If
        ' Cleared before polling; the same field is passed to StartPolling below.
        ControllerExists = False
        ' The channel count starts at 10 and ends as 10 or 11; only the second sensor adds one.
        SetupInfoTemp.F4ChannelNumber = 10

        If (SensorPresentBtn1.Text = "YES") Then
            SetupInfoTemp.F4ChannelNumber = 10
        End If
        If (SensorPresentBtn2.Text = "YES") Then
            ' With sensor 2 marked YES the count is 11. Otherwise it stays 10, whatever sensor 1
            ' shows.
            SetupInfoTemp.F4ChannelNumber += 1
        End If

        ' The panel takes the same count as the saved settings, so the two agree before polling.
        ControlMain.F4Channels = SetupInfoTemp.F4ChannelNumber
        ' This replaces the Ethernet value of 1 set above, so both paths save the number from the
        ' NetworkAddr box; the same Int16 rule applies.
        SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)
        ' Third save, now with the row, slot, offset, channel and network numbers in place.
        Call SaveSettings.PMSaveSetupValues(SetupInfoTemp, ControlMain, Me)
        ComPort.IsConnected()
        ' With a gateway, ComPortNumber names the slot whose settings file holds the port to
        ' share. This controller takes that file's port, so both use the same port value. If the
        ' file is missing, the port set above stays.
        If RuiCkBx.Checked = True Then
            ' For example, ComPortNumber 3 looks for SettingsF4T3.XML in the settings folder.
            If System.IO.File.Exists((directorys & ("\SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"))) Then
                Dim Readinfo As SetupInfo = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML")
                SetupInfoTemp.ComPort = Readinfo.ComPort
                ' The driver connection follows the shared port at once, before StartPolling uses
                ' ComPort.
                ComPort.Connection = Readinfo.ComPort
            End If
        End If

        ' The polling result decides everything below. True keeps the controller and saves it;
        ' False shows an error and runs the rollback branch.
        If (GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, UnitDataLogSetup, ProfileEditor, ControllerExists)) Then
            ' On the success path the menus are rebuilt, the settings saved again and all menus
            ' shown for this controller, all before the register addresses are saved.
            Call SaveMenuPw.MenuItems()
            Call SaveSettings.PMSaveSetupValues(SetupInfoTemp, ControlMain, Me)
            Call Display.DisplayAllMenus(SetupInfoTemp)
            ' An existing gateway entry's name replaces IPAddress, and that name is what the grid
            ' shows under NetworkAddress.
            If (RuiNameLstBx.SelectedIndex <> -1) Then
                If (RuiNameLstBx.SelectedItem.ToString <> "Add New RUI") Then     'Ethernet Rui
                    SetupInfoTemp.IPAddress = RuiNameLstBx.SelectedItem.ToString
                End If
            End If

            ' Register addresses are saved with the gateway offset, which is 0 when no gateway is
            ' used.
            PMSetupExit.SaveAdresses(ComPort, ControlMain, SetupInfoTemp, Control, Alarm1, UnitDataLogSetup, SetupGraph, ProfileEditor, Tune, SetupInfoTemp.RuiOffset)
            ' The return value of this second polling call is not used.
            ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
            ' This save follows both polling calls. The XML save below writes SetupInfoTemp once
            ' more into the settings folder.
            Call SaveSettings.PMSaveSetupValues(SetupInfoTemp, ControlMain, Me)
            ' The menu nodes are attached only after the polling calls and just before the XML
            ' save.
            SetupInfoTemp.TuneNode = TuneMenu
            SetupInfoTemp.Alarms14Node = Alarm14Menu
            SetupInfoTemp.Alarms58Node = Alarm58Menu
            ' The folder is created before SaveXML, so the save does not depend on the folder
            ' already existing.
            If (Not Directory.Exists((directorys))) Then
                Directory.CreateDirectory((directorys))
            End If
            ' FileSetupName starts empty in this handler and is only filled through
            ' SelectForm.Used; with an empty name the path is the folder itself.
            Dim PMSetupPath As String = Path.Combine(directorys, FileSetupName)
            Try
                ' The grids and the tab are updated only when SaveXML returns True; a False result
                ' shows no message.
                If (XmlFileHelper.SaveXML(PMSetupPath, SetupInfoTemp, GetType(SetupInfo))) Then
                    ' The message box comes before the grid and tab updates, so those run after
                    ' the user closes it.
                    MessageBox.Show("Setup Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    ' The grid gets the name held before the NameTxtBx text is copied in; the web
                    ' grid and the tab get the new name.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName  'FileSetup
                    ' F4TRowNumber is the slot minus one, so slot 5 writes row 4. A grid with
                    ' fewer rows throws, the outer Catch shows the error, and the tab steps are
                    ' skipped.
                    MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress  'FileSetup
                    SetupInfoTemp.F4tName = NameTxtBx.Text
                    ' The web grid may have no row at this index; that error is ignored.
                    Try
                        MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("ControllerName").Value = SetupInfoTemp.F4tName  'FileSetup
                    Catch
                    End Try

                    ' The tab is inserted at the slot number when that index exists; slot 3 with
                    ' five tabs goes to index 3. Otherwise the tab goes at the end.
                    If (Controllernumber < MainStartup.MainTab.TabPages.Count) Then
                        MainStartup.MainTab.TabPages.Insert(Controllernumber, NewTab)
                    Else
                        ' When the slot equals the page count, Add also lands at that index. Only
                        ' a larger slot differs: slot 12 with 5 pages ends up at index 5.
                        MainStartup.MainTab.TabPages.Add(NewTab)
                    End If
                    ' The tab title is the name from NameTxtBx, or the numbered placeholder.
                    NewTab.Text = SetupInfoTemp.F4tName     'Setup tbs
                    ' ControlMain is shown only once it sits in the new tab.
                    NewTab.Controls.Add(ControlMain)
                    ControlMain.Visible = True
                End If
            Catch ex As Exception
                ' Any error in the block ends here, including a row index past the grid. The menu
                ' save and the port list steps below still run.
                MessageBox.Show(ReadException(ex))
            End Try
            ' The menu settings are shared by all controllers and saved after every successful
            ' add.
            FileMenuName = "SettingsF4TM.XML"
            ' Rebuilt to the same folder as at the start of the handler.
            directorys = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            PMSetupPath = Path.Combine((directorys), FileMenuName)
            If (Not Directory.Exists((directorys))) Then
                Directory.CreateDirectory((directorys))
                ' Menu items are rebuilt here only when the folder had to be created.
                Call SaveMenuPw.MenuItems()
            End If
            ' Writes the shared MainStartup.Menus object, including RuiBaudRate when it was just
            ' changed. The result is not tested.
            XmlFileHelper.SaveXML(PMSetupPath, MainStartup.Menus, GetType(MenuMgr))
            ' A buffer of 50 entries, indexes 0 to 49. SetupInfoTemp.ComPortArray needs at least
            ' 50 entries, and each MainStartup list at most 50, or Array.Copy throws.
            Dim ComPortArrayTemp(49) As Integer
            ' Copies the first 50 entries of the list held in SetupInfoTemp, which came from the
            ' port list at the Regex step.
            Array.Copy(SetupInfoTemp.ComPortArray, ComPortArrayTemp, ComPortArrayTemp.Length)
            ' The shared list goes back into the list numbered by this controller's slot, not by
            ' its port; the two match only when the slot and port numbers are equal.
            Select Case SetupInfoTemp.F4tNumber
                ' Slot 1's list goes into ComPortArray1. If slot 1 sits on port 3, ComPortArray1
                ' then holds the same entries as ComPortArray3.
                Case 1
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                Case 2
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                Case 3
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                Case 4
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                Case 5
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                Case 6
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                Case 7
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                Case 8
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                Case 9
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                Case 10
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                Case 11
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                Case 12
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                Case 13
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                Case 14
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                Case 15
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                Case 16
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                Case 17
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                Case 18
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                Case 19
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                Case 20
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                Case 21
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                Case 22
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                Case 23
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                Case 24
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                Case 25
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                Case 26
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                Case 27
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                Case 28
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                Case 29
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                Case 30
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                Case 31
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                Case 32
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                Case 33
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                Case 34
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                Case 35
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                Case 36
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                Case 37
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                Case 38
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                Case 39
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                Case 40
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                Case 41
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                Case 42
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                Case 43
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                Case 44
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                Case 45
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                Case 46
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                Case 47
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                Case 48
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                Case 49
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                Case 50
                    ' Slot 50 is the last case. A slot number outside 1 to 50, as when no slot was
                    ' claimed, matches no case and no list is written back.
                    Array.Copy(ComPortArrayTemp, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
            End Select
            ' When the port number differs from the slot, the settings file of the slot with that
            ' number is reread. It is rewritten with the updated list, so that file lists this
            ' controller too. From here on SetupInfoTemp holds that slot's settings, not this
            ' controller's.
            If SetupInfoTemp.F4tNumber <> SetupInfoTemp.ComPortNumber Then
                ' For example, slot 7 on port 2 rereads SettingsF4T2.XML, puts the shared list
                ' into it and writes it back, so slot 2's file lists slot 7 as well.
                SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & (SetupInfoTemp.ComPortNumber) & ".XML")
                Array.Copy(ComPortArrayTemp, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' The name uses ComPortNumber from the reread settings. It names the same file
                ' only when that file stores the same port number.
                FileSetupName = "SettingsF4T" & (SetupInfoTemp.ComPortNumber) & ".XML"
                PMSetupPath = Path.Combine(directorys, FileSetupName)
                ' The result of this save is not tested.
                XmlFileHelper.SaveXML(PMSetupPath, SetupInfoTemp, GetType(SetupInfo))
            End If

            ' The login and logout items are shown only after a successful add.
            MainStartup.LoginMenuItem1.Visible = True
            MainStartup.LogoutMenuItem.Visible = True
        Else
            ' The message is shown before the rollback; the grid row and port list changes follow
            ' it.
            MessageBox.Show("PM Controller Communication Error, it will not be activated")
            Try
                ' Removes the last grid row; an empty grid throws and the error is ignored.
                MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
            Catch

            End Try

            ' The rollback clears the entry just added: the last non-zero entry that is followed
            ' by a 0 or ends the list. For example 3, 5, 0 becomes 3, 0, 0. Cases exist only for ports
            ' 1 to 4; for the other ports RemoveArray.Item below takes the entry out.
            Select Case SetupInfoTemp.ComPortNumber
                ' Port 1: for example, 4, 9, 0 clears the 9. An all-zero list is left unchanged.
                Case 1
                    For j = 0 To MainStartup.ComPortArray1.Length - 1
                        If MainStartup.ComPortArray1(j) <> 0 Then
                            If j = MainStartup.ComPortArray1.Length - 1 OrElse MainStartup.ComPortArray1(j + 1) = 0 Then
                                MainStartup.ComPortArray1(j) = 0
                                Exit For
                            End If
                        End If
                    Next
                ' Port 2: a full list with no 0 has its last entry cleared, since j reaches the
                ' final index.
                Case 2
                    For j = 0 To MainStartup.ComPortArray2.Length - 1
                        If MainStartup.ComPortArray2(j) <> 0 Then
                            If j = MainStartup.ComPortArray2.Length - 1 OrElse MainStartup.ComPortArray2(j + 1) = 0 Then
                                MainStartup.ComPortArray2(j) = 0
                                Exit For
                            End If
                        End If
                    Next
                ' Port 3 follows the same rule, and a gap matters: 2, 0, 6 clears the 2, because a
                ' 0 follows it, and leaves the 6.
                Case 3
                    For j = 0 To MainStartup.ComPortArray3.Length - 1
                        If MainStartup.ComPortArray3(j) <> 0 Then
                            If j = MainStartup.ComPortArray3.Length - 1 OrElse MainStartup.ComPortArray3(j + 1) = 0 Then
                                MainStartup.ComPortArray3(j) = 0
                                Exit For
                            End If
                        End If
                    Next

                ' Port 4: the rollback is keyed on ComPortNumber, which the Regex step may have
                ' set from ComPort.Name.
                Case 4
                    For j = 0 To MainStartup.ComPortArray4.Length - 1
                        If MainStartup.ComPortArray4(j) <> 0 Then
                            If j = MainStartup.ComPortArray4.Length - 1 OrElse MainStartup.ComPortArray4(j + 1) = 0 Then
                                MainStartup.ComPortArray4(j) = 0
                                Exit For
                            End If
                        End If
                    Next
            End Select
            ' Passes the zero-based slot index, for example 4 for slot 5. The list in
            ' SetupInfoTemp was copied before the rollback loop above, so it still holds the new
            ' slot.
            RemoveArray.Item(SetupInfoTemp, Controllernumber - 1, SetupInfoTemp.ComPortArray)

            ' When only one row is left and it has no address, login is disabled, refresh is
            ' hidden and a blank row is added. Under Option Strict Off a cell value of Nothing
            ' also compares equal to "".
            If MainStartup.DataGridView1.Rows.Count = 1 Then
                ' Only the NetworkAddress cell of row 0 is checked; any text there leaves login
                ' and refresh as they were.
                If MainStartup.DataGridView1.Rows(0).Cells("NetworkAddress").Value = "" Then
                    MainStartup.LoginMenuItem1.Enabled = False
                    MainStartup.RefreshBtn.Visible = False
                    ' The grid grows to two rows, and that raises the RowCount from which the next
                    ' press starts its number.
                    MainStartup.DataGridView1.Rows.Add()
                End If
            End If
        End If

        ' These resets run on both the success and the failure path.
        MainStartup.MonitorSetup = False
        Try

            ' k is the last row index. The last row is removed when its name is empty, unless it
            ' is the only row. An empty grid makes k -1, the row lookup throws, and the error is
            ' ignored.
            Dim k As Int32 = MainStartup.DataGridView1.Rows.Count() - 1
            ' With one row k is 0, and that row stays even when its name is empty.
            If k <> 0 Then
                ' For example, three rows with an empty name in the third leave two rows.
                If MainStartup.DataGridView1.Rows(k).Cells("F4tName").Value = "" Then
                    MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count() - 1)
                End If
            End If
        Catch

        End Try
        ' Set on both paths, along with MonitorEdit below, before the form closes or stays open.
        MainStartup.FirstTimeFlag2 = 1
        MainStartup.MonitorEdit = False
        ' ControllerExists ends False, so the next call tests slots 2 to 50 only if something sets
        ' it True first.
        ControllerExists = False
        If RuiCkBx.Checked Then
            ' With a gateway the form stays open until an offset is chosen, but every step above
            ' has already run. Pressing the button again repeats the slot search and all saves.
            If OffsetLstBx.SelectedIndex = -1 Then
                ' The form stays open with every change from this press already made.
                MessageBox.Show("Plese Select an Offset used for this PM Controller for the RUI Gateway")
            Else
                ' On the gateway path the form closes only once an offset is chosen.
                Me.Close()
            End If
        Else
            ' Without a gateway the form closes after success and failure alike.
            Me.Close()
        End If

    End Sub

End Class
