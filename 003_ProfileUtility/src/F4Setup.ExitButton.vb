Imports System.IO
Imports System.Text.RegularExpressions
Imports MBAXPLib

Partial Class F4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the operator confirms a new controller's setup. It takes the first free slot from
    ''' 1 to 50 and binds that slot's objects. It then configures the serial or TCP link, registers
    ''' the slot on its shared port and counts the sensor channels. Polling starts next. If polling
    ''' starts, the settings files are saved and the controller gets a grid row and its own tab. If
    ''' polling does not start, the grid row, the tab and the slot's port entry are removed again.
    ''' In both cases the form closes, the chart axes are set and the main window is shown.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click

        ' SaveFileX names two different files over the handler. First it names the new slot's own
        ' settings file in the save after polling. Then, when the port list belongs to another
        ' slot, it names that slot's file.
        Dim SaveFileX As String
        SaveFileX = ""
        ' F4tNumberX becomes the slot number that every later step is keyed on. That covers the
        ' SelectForm.Used argument, the grid row (one less), the entry added to a port list, the
        ' serial "Slave #" text, the default name suffix and the tab index checked on failure.
        Dim F4tNumberX As Short
        ' This value is the fallback slot number. It is kept only if every settings file from 1 to
        ' 50 exists and Formatch returns True for each of them. Short holds it, so a grid with
        ' more than 32766 rows would overflow here.
        F4tNumberX = MainStartup.DataGridView1.RowCount + 1
        ' FreeSpotFound has two jobs. During the scan, True means the search is still going. After
        ' the scan it is reset to False and handed to the first StartPolling call.
        Dim FreeSpotFound As Boolean
        FreeSpotFound = True
        'find a free spot if available
        Dim NewSettingTemp As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' A slot counts as free when its settings file is missing or when Formatch returns False
        ' for the file's contents. The first free slot wins. FreeSpotFound stays True while the
        ' search goes on and turns False once a slot has been chosen.
        If File.Exists(NewSettingTemp & "\SettingsF4T1.XML") = True Then
            ' ReadFile also replaces SetupInfoTemp. If this slot is chosen through this branch,
            ' SetupInfoTemp carries the existing file's data. If it is chosen because the file is
            ' missing, SetupInfoTemp keeps whatever it held before.
            SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo1, "SettingsF4T1.XML")
            ' Formatch is given the settings just read and the slot number under test. A True
            ' result leaves FreeSpotFound True, so the block for slot 2 runs next and slot 1 is
            ' left as it was.
            If CheckComArray.Formatch(SetupInfoTemp, 1) = False Then
                ' Example: SettingsF4T1.XML exists and Formatch returns False. F4tNumberX then
                ' becomes 1 in place of the RowCount + 1 fallback, and no later block runs.
                F4tNumberX = 1
                FreeSpotFound = False
                ' The ControllerExists flag is set as soon as the slot is chosen, before
                ' communication has been tested.
                MainStartup.ControllerExists1 = True
                ' Display controls follow the name pattern "ControlMain" plus the slot number, so
                ' slot 1's control becomes "ControlMain1".
                MainStartup.ControlMain1.Name = "ControlMain1"
            End If
        Else
            ' A missing file frees the slot with no read and no Formatch call. When the settings
            ' folder holds no slot files yet, slot 1 is taken here.
            F4tNumberX = 1
            FreeSpotFound = False
            MainStartup.ControllerExists1 = True
            MainStartup.ControlMain1.Name = "ControlMain1"
        End If

        ' This block and each one after it repeats the same test for the next slot number. A block
        ' runs only while no earlier slot has been chosen.
        If FreeSpotFound = True Then
            ' Each remaining block varies only in its slot number. That number appears in the file
            ' name, the SetupInfo member handed to ReadFile, the Formatch argument, the
            ' ControllerExists flag and the control name. Supporting more slots needs a block like
            ' this, matching cases in both Select statements further down, and the matching
            ' MainStartup members.
            If File.Exists(NewSettingTemp & "\SettingsF4T2.XML") = True Then
                ' Slot 2's file is read into SetupInfoTemp whether or not slot 2 is then chosen. A
                ' rejected slot's data is therefore what SetupInfoTemp holds when the next block
                ' starts.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo2, "SettingsF4T2.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 2) = False Then
                    F4tNumberX = 2
                    FreeSpotFound = False
                    MainStartup.ControllerExists2 = True
                End If
            Else
                ' Example: slot 1's file matches and SettingsF4T2.XML is missing. The scan ends
                ' here with F4tNumberX at 2, and every later block is skipped because
                ' FreeSpotFound is now False.
                F4tNumberX = 2
                FreeSpotFound = False
                MainStartup.ControllerExists2 = True
                MainStartup.ControlMain2.Name = "ControlMain2"

            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T3.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo3, "SettingsF4T3.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 3) = False Then
                    F4tNumberX = 3
                    FreeSpotFound = False
                    MainStartup.ControllerExists3 = True
                    MainStartup.ControlMain3.Name = "ControlMain3"
                End If
            Else
                ' Worked case: SettingsF4T1.XML and SettingsF4T2.XML both exist and Formatch
                ' returns True for each, while SettingsF4T3.XML is missing. Slot 3 is chosen here,
                ' and SetupInfoTemp still holds the data read from SettingsF4T2.XML.
                F4tNumberX = 3
                FreeSpotFound = False
                MainStartup.ControllerExists3 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T4.XML") = True Then
                ' ReadFile gets MainStartup.SetupInfo4 as its first argument. Its return value
                ' replaces SetupInfoTemp, and that is the object Formatch then checks.
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo4, "SettingsF4T4.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 4) = False Then
                    F4tNumberX = 4
                    FreeSpotFound = False
                    MainStartup.ControllerExists4 = True
                    MainStartup.ControlMain4.Name = "ControlMain4"
                End If
            Else
                F4tNumberX = 4
                FreeSpotFound = False
                MainStartup.ControllerExists4 = True
            End If
        End If


        ' Slots are tested in ascending order, so a free lower number is taken before any higher
        ' one. With slots 1 to 4 taken and slot 5 free, the new controller gets 5 even when 6 and
        ' above are free too.
        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T5.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo5, "SettingsF4T5.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 5) = False Then
                    F4tNumberX = 5
                    FreeSpotFound = False
                    MainStartup.ControllerExists5 = True
                    MainStartup.ControlMain5.Name = "ControlMain5"
                End If
            Else
                F4tNumberX = 5
                FreeSpotFound = False
                MainStartup.ControllerExists5 = True
            End If
        End If


        ' The scan reads every existing settings file from slot 1 up to the chosen slot. A
        ' controller placed at slot 6 behind five existing files costs five reads, or six if slot
        ' 6 is chosen through its own file.
        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T6.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo6, "SettingsF4T6.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 6) = False Then
                    F4tNumberX = 6
                    FreeSpotFound = False
                    MainStartup.ControllerExists6 = True
                    MainStartup.ControlMain6.Name = "ControlMain6"
                End If
            Else
                F4tNumberX = 6
                FreeSpotFound = False
                MainStartup.ControllerExists6 = True
            End If
        End If

        ' Choosing slot 7 here means grid row 6 is used after a successful start. After a failed
        ' start, the rollback looks at tab index 7.
        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T7.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo7, "SettingsF4T7.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 7) = False Then
                    F4tNumberX = 7
                    FreeSpotFound = False
                    MainStartup.ControllerExists7 = True
                    MainStartup.ControlMain7.Name = "ControlMain7"
                End If
            Else
                F4tNumberX = 7
                FreeSpotFound = False
                MainStartup.ControllerExists7 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T8.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo8, "SettingsF4T8.XML")
                ' Example: slot 8's file exists and Formatch returns False. SetupInfoTemp then
                ' keeps the data read from SettingsF4T8.XML, and the following steps update and
                ' save those values.
                If CheckComArray.Formatch(SetupInfoTemp, 8) = False Then
                    F4tNumberX = 8
                    FreeSpotFound = False
                    MainStartup.ControllerExists8 = True
                    MainStartup.ControlMain8.Name = "ControlMain8"
                End If
            Else
                F4tNumberX = 8
                FreeSpotFound = False
                MainStartup.ControllerExists8 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T9.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo9, "SettingsF4T9.XML")
                ' Slot 9 is tested like the others. A True from Formatch(SetupInfoTemp, 9) sends
                ' the scan on to slot 10, with SetupInfoTemp holding slot 9's file data.
                If CheckComArray.Formatch(SetupInfoTemp, 9) = False Then
                    F4tNumberX = 9
                    FreeSpotFound = False
                    MainStartup.ControllerExists9 = True
                    MainStartup.ControlMain9.Name = "ControlMain9"
                End If
            Else
                F4tNumberX = 9
                FreeSpotFound = False
                MainStartup.ControllerExists9 = True
            End If
        End If

        ' File.Exists compares the full name, so "SettingsF4T10.XML" is never taken for slot 1's
        ' "SettingsF4T1.XML" even though the two start the same way.
        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T10.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo10, "SettingsF4T10.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 10) = False Then
                    F4tNumberX = 10
                    FreeSpotFound = False
                    MainStartup.ControllerExists10 = True
                    MainStartup.ControlMain10.Name = "ControlMain10"
                End If
            Else
                F4tNumberX = 10
                FreeSpotFound = False
                MainStartup.ControllerExists10 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T11.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo11, "SettingsF4T11.XML")
                ' Example: slots 1 to 10 all have matching files, and SettingsF4T11.XML exists but
                ' Formatch returns False. Slot 11 is chosen, and its own file data stays in
                ' SetupInfoTemp for the later saves.
                If CheckComArray.Formatch(SetupInfoTemp, 11) = False Then
                    F4tNumberX = 11
                    FreeSpotFound = False
                    MainStartup.ControllerExists11 = True
                    MainStartup.ControlMain11.Name = "ControlMain11"
                End If
            Else
                F4tNumberX = 11
                FreeSpotFound = False
                MainStartup.ControllerExists11 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T12.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo12, "SettingsF4T12.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 12) = False Then
                    ' With eleven taken slots ahead of it, slot 12 is chosen here, and its
                    ' controller later fills grid row 11.
                    F4tNumberX = 12
                    FreeSpotFound = False
                    MainStartup.ControllerExists12 = True
                    MainStartup.ControlMain12.Name = "ControlMain12"
                End If
            Else
                F4tNumberX = 12
                FreeSpotFound = False
                MainStartup.ControllerExists12 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T13.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo13, "SettingsF4T13.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 13) = False Then
                    F4tNumberX = 13
                    FreeSpotFound = False
                    MainStartup.ControllerExists13 = True
                    MainStartup.ControlMain13.Name = "ControlMain13"
                End If
            Else
                F4tNumberX = 13
                FreeSpotFound = False
                MainStartup.ControllerExists13 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T14.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo14, "SettingsF4T14.XML")
                ' This test is reached only when the thirteen earlier blocks each left
                ' FreeSpotFound True. Slot 14 is then checked the same way.
                If CheckComArray.Formatch(SetupInfoTemp, 14) = False Then
                    F4tNumberX = 14
                    FreeSpotFound = False
                    MainStartup.ControllerExists14 = True
                    MainStartup.ControlMain14.Name = "ControlMain14"
                End If
            Else
                F4tNumberX = 14
                FreeSpotFound = False
                MainStartup.ControllerExists14 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T15.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo15, "SettingsF4T15.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 15) = False Then
                    F4tNumberX = 15
                    FreeSpotFound = False
                    MainStartup.ControllerExists15 = True
                    MainStartup.ControlMain15.Name = "ControlMain15"
                End If
            Else
                ' When SettingsF4T15.XML is missing, slot 15 is taken without reading anything, so
                ' SetupInfo15 is never passed to ReadFile.
                F4tNumberX = 15
                FreeSpotFound = False
                MainStartup.ControllerExists15 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T16.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo16, "SettingsF4T16.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 16) = False Then
                    F4tNumberX = 16
                    FreeSpotFound = False
                    MainStartup.ControllerExists16 = True
                    MainStartup.ControlMain16.Name = "ControlMain16"
                End If
            Else
                F4tNumberX = 16
                FreeSpotFound = False
                MainStartup.ControllerExists16 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T17.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo17, "SettingsF4T17.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 17) = False Then
                    F4tNumberX = 17
                    FreeSpotFound = False
                    MainStartup.ControllerExists17 = True
                    MainStartup.ControlMain17.Name = "ControlMain17"
                End If
            Else
                F4tNumberX = 17
                FreeSpotFound = False
                MainStartup.ControllerExists17 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T18.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo18, "SettingsF4T18.XML")
                ' If slot 18 is chosen here, it becomes the text "18" that both SelectForm.Used
                ' calls receive after the scan.
                If CheckComArray.Formatch(SetupInfoTemp, 18) = False Then
                    F4tNumberX = 18
                    FreeSpotFound = False
                    MainStartup.ControllerExists18 = True
                    MainStartup.ControlMain18.Name = "ControlMain18"
                End If
            Else
                F4tNumberX = 18
                FreeSpotFound = False
                MainStartup.ControllerExists18 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T19.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo19, "SettingsF4T19.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 19) = False Then
                    F4tNumberX = 19
                    FreeSpotFound = False
                    MainStartup.ControllerExists19 = True
                    MainStartup.ControlMain19.Name = "ControlMain19"
                End If
            Else
                F4tNumberX = 19
                FreeSpotFound = False
                MainStartup.ControllerExists19 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T20.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo20, "SettingsF4T20.XML")
                ' Slot 20 chosen here means a successful start later writes grid row 19. The
                ' number 20 is also what gets added to a shared port list.
                If CheckComArray.Formatch(SetupInfoTemp, 20) = False Then
                    F4tNumberX = 20
                    FreeSpotFound = False
                    MainStartup.ControllerExists20 = True
                    MainStartup.ControlMain20.Name = "ControlMain20"
                End If
            Else
                F4tNumberX = 20
                FreeSpotFound = False
                MainStartup.ControllerExists20 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T21.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo21, "SettingsF4T21.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 21) = False Then
                    F4tNumberX = 21
                    FreeSpotFound = False
                    MainStartup.ControllerExists21 = True
                    MainStartup.ControlMain21.Name = "ControlMain21"
                End If
            Else
                F4tNumberX = 21
                FreeSpotFound = False
                MainStartup.ControllerExists21 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T22.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo22, "SettingsF4T22.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 22) = False Then
                    F4tNumberX = 22
                    FreeSpotFound = False
                    MainStartup.ControllerExists22 = True
                    MainStartup.ControlMain22.Name = "ControlMain22"
                End If
            Else
                F4tNumberX = 22
                FreeSpotFound = False
                MainStartup.ControllerExists22 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T23.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo23, "SettingsF4T23.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 23) = False Then
                    F4tNumberX = 23
                    FreeSpotFound = False
                    MainStartup.ControllerExists23 = True
                    MainStartup.ControlMain23.Name = "ControlMain23"
                End If
            Else
                F4tNumberX = 23
                FreeSpotFound = False
                MainStartup.ControllerExists23 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T24.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo24, "SettingsF4T24.XML")
                ' With slot 24 chosen and a serial link, the address text stored for this
                ' controller reads "Slave #: 24".
                If CheckComArray.Formatch(SetupInfoTemp, 24) = False Then
                    F4tNumberX = 24
                    FreeSpotFound = False
                    MainStartup.ControllerExists24 = True
                    MainStartup.ControlMain24.Name = "ControlMain24"
                End If
            Else
                F4tNumberX = 24
                FreeSpotFound = False
                MainStartup.ControllerExists24 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T25.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo25, "SettingsF4T25.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 25) = False Then
                    ' Chosen here, slot 25 becomes the F4tNumber saved in the settings. A rollback
                    ' after a failed start passes 24 to RemoveArray.Item.
                    F4tNumberX = 25
                    FreeSpotFound = False
                    MainStartup.ControllerExists25 = True
                    MainStartup.ControlMain25.Name = "ControlMain25"
                End If
            Else
                F4tNumberX = 25
                FreeSpotFound = False
                MainStartup.ControllerExists25 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T26.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo26, "SettingsF4T26.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 26) = False Then
                    F4tNumberX = 26
                    FreeSpotFound = False
                    MainStartup.ControllerExists26 = True
                    MainStartup.ControlMain26.Name = "ControlMain26"
                End If
            Else
                F4tNumberX = 26
                FreeSpotFound = False
                MainStartup.ControllerExists26 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T27.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo27, "SettingsF4T27.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 27) = False Then
                    F4tNumberX = 27
                    FreeSpotFound = False
                    MainStartup.ControllerExists27 = True
                    MainStartup.ControlMain27.Name = "ControlMain27"
                End If
            Else
                F4tNumberX = 27
                FreeSpotFound = False
                MainStartup.ControllerExists27 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T28.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo28, "SettingsF4T28.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 28) = False Then
                    F4tNumberX = 28
                    FreeSpotFound = False
                    MainStartup.ControllerExists28 = True
                    MainStartup.ControlMain28.Name = "ControlMain28"
                End If
            Else
                F4tNumberX = 28
                FreeSpotFound = False
                MainStartup.ControllerExists28 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T29.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo29, "SettingsF4T29.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 29) = False Then
                    F4tNumberX = 29
                    FreeSpotFound = False
                    MainStartup.ControllerExists29 = True
                    MainStartup.ControlMain29.Name = "ControlMain29"
                End If
            Else
                F4tNumberX = 29
                FreeSpotFound = False
                MainStartup.ControllerExists29 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T30.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo30, "SettingsF4T30.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 30) = False Then
                    F4tNumberX = 30
                    FreeSpotFound = False
                    MainStartup.ControllerExists30 = True
                    MainStartup.ControlMain30.Name = "ControlMain30"
                End If
            Else
                F4tNumberX = 30
                FreeSpotFound = False
                MainStartup.ControllerExists30 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T31.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo31, "SettingsF4T31.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 31) = False Then
                    F4tNumberX = 31
                    FreeSpotFound = False
                    MainStartup.ControllerExists31 = True
                    MainStartup.ControlMain31.Name = "ControlMain31"
                End If
            Else
                F4tNumberX = 31
                FreeSpotFound = False
                MainStartup.ControllerExists31 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T32.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo32, "SettingsF4T32.XML")
                ' If slot 32 is chosen here and the name box still holds its default, the
                ' controller's name becomes "F4 Name 32".
                If CheckComArray.Formatch(SetupInfoTemp, 32) = False Then
                    F4tNumberX = 32
                    FreeSpotFound = False
                    MainStartup.ControllerExists32 = True
                    MainStartup.ControlMain32.Name = "ControlMain32"
                End If
            Else
                F4tNumberX = 32
                FreeSpotFound = False
                MainStartup.ControllerExists32 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T33.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo33, "SettingsF4T33.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 33) = False Then
                    F4tNumberX = 33
                    FreeSpotFound = False
                    MainStartup.ControllerExists33 = True
                    MainStartup.ControlMain33.Name = "ControlMain33"
                End If
            Else
                F4tNumberX = 33
                FreeSpotFound = False
                MainStartup.ControllerExists33 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T34.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo34, "SettingsF4T34.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 34) = False Then
                    F4tNumberX = 34
                    FreeSpotFound = False
                    MainStartup.ControllerExists34 = True
                    MainStartup.ControlMain34.Name = "ControlMain34"
                End If
            Else
                F4tNumberX = 34
                FreeSpotFound = False
                MainStartup.ControllerExists34 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T35.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo35, "SettingsF4T35.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 35) = False Then
                    F4tNumberX = 35
                    FreeSpotFound = False
                    MainStartup.ControllerExists35 = True
                    MainStartup.ControlMain35.Name = "ControlMain35"
                End If
            Else
                F4tNumberX = 35
                FreeSpotFound = False
                MainStartup.ControllerExists35 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T36.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo36, "SettingsF4T36.XML")
                ' With slot 36 chosen, a failed start checks tab index 36. That index exists only
                ' when the tab control holds at least 37 pages.
                If CheckComArray.Formatch(SetupInfoTemp, 36) = False Then
                    F4tNumberX = 36
                    FreeSpotFound = False
                    MainStartup.ControllerExists36 = True
                    MainStartup.ControlMain36.Name = "ControlMain36"
                End If
            Else
                F4tNumberX = 36
                FreeSpotFound = False
                MainStartup.ControllerExists36 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T37.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo37, "SettingsF4T37.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 37) = False Then
                    F4tNumberX = 37
                    FreeSpotFound = False
                    MainStartup.ControllerExists37 = True
                    MainStartup.ControlMain37.Name = "ControlMain37"
                End If
            Else
                F4tNumberX = 37
                FreeSpotFound = False
                MainStartup.ControllerExists37 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T38.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo38, "SettingsF4T38.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 38) = False Then
                    F4tNumberX = 38
                    FreeSpotFound = False
                    MainStartup.ControllerExists38 = True
                    MainStartup.ControlMain38.Name = "ControlMain38"
                End If
            Else
                F4tNumberX = 38
                FreeSpotFound = False
                MainStartup.ControllerExists38 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T39.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo39, "SettingsF4T39.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 39) = False Then
                    F4tNumberX = 39
                    FreeSpotFound = False
                    MainStartup.ControllerExists39 = True
                    MainStartup.ControlMain39.Name = "ControlMain39"
                End If
            Else
                F4tNumberX = 39
                FreeSpotFound = False
                MainStartup.ControllerExists39 = True
            End If
        End If


        If FreeSpotFound = True Then
            ' The existence test for slot 40 uses the same folder string as every other block,
            ' joined with a backslash rather than through Path.Combine.
            If File.Exists(NewSettingTemp & "\SettingsF4T40.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo40, "SettingsF4T40.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 40) = False Then
                    F4tNumberX = 40
                    FreeSpotFound = False
                    MainStartup.ControllerExists40 = True
                    MainStartup.ControlMain40.Name = "ControlMain40"
                End If
            Else
                F4tNumberX = 40
                FreeSpotFound = False
                MainStartup.ControllerExists40 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T41.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo41, "SettingsF4T41.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 41) = False Then
                    F4tNumberX = 41
                    FreeSpotFound = False
                    MainStartup.ControllerExists41 = True
                    MainStartup.ControlMain41.Name = "ControlMain41"
                End If
            Else
                F4tNumberX = 41
                FreeSpotFound = False
                MainStartup.ControllerExists41 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T42.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo42, "SettingsF4T42.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 42) = False Then
                    F4tNumberX = 42
                    FreeSpotFound = False
                    MainStartup.ControllerExists42 = True
                    MainStartup.ControlMain42.Name = "ControlMain42"
                End If
            Else
                F4tNumberX = 42
                FreeSpotFound = False
                MainStartup.ControllerExists42 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T43.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo43, "SettingsF4T43.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 43) = False Then
                    F4tNumberX = 43
                    FreeSpotFound = False
                    MainStartup.ControllerExists43 = True
                    MainStartup.ControlMain43.Name = "ControlMain43"
                End If
            Else
                F4tNumberX = 43
                FreeSpotFound = False
                MainStartup.ControllerExists43 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T44.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo44, "SettingsF4T44.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 44) = False Then
                    F4tNumberX = 44
                    FreeSpotFound = False
                    MainStartup.ControllerExists44 = True
                    MainStartup.ControlMain44.Name = "ControlMain44"
                End If
            Else
                F4tNumberX = 44
                FreeSpotFound = False
                MainStartup.ControllerExists44 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T45.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo45, "SettingsF4T45.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 45) = False Then
                    F4tNumberX = 45
                    FreeSpotFound = False
                    MainStartup.ControllerExists45 = True
                    MainStartup.ControlMain45.Name = "ControlMain45"
                End If
            Else
                F4tNumberX = 45
                FreeSpotFound = False
                MainStartup.ControllerExists45 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T46.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo46, "SettingsF4T46.XML")
                ' Slot 46 example: grid row 45, the text "Slave #: 46" on a serial link, and tab
                ' index 46 on rollback.
                If CheckComArray.Formatch(SetupInfoTemp, 46) = False Then
                    F4tNumberX = 46
                    FreeSpotFound = False
                    MainStartup.ControllerExists46 = True
                    MainStartup.ControlMain46.Name = "ControlMain46"
                End If
            Else
                F4tNumberX = 46
                FreeSpotFound = False
                MainStartup.ControllerExists46 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T47.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo47, "SettingsF4T47.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 47) = False Then
                    F4tNumberX = 47
                    FreeSpotFound = False
                    MainStartup.ControllerExists47 = True
                    MainStartup.ControlMain47.Name = "ControlMain47"
                End If
            Else
                F4tNumberX = 47
                FreeSpotFound = False
                MainStartup.ControllerExists47 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T48.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo48, "SettingsF4T48.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 48) = False Then
                    F4tNumberX = 48
                    FreeSpotFound = False
                    MainStartup.ControllerExists48 = True
                    MainStartup.ControlMain48.Name = "ControlMain48"
                End If
            Else
                F4tNumberX = 48
                FreeSpotFound = False
                MainStartup.ControllerExists48 = True
            End If
        End If


        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T49.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo49, "SettingsF4T49.XML")
                If CheckComArray.Formatch(SetupInfoTemp, 49) = False Then
                    F4tNumberX = 49
                    FreeSpotFound = False
                    MainStartup.ControllerExists49 = True
                    MainStartup.ControlMain49.Name = "ControlMain49"
                End If
            Else
                ' A missing SettingsF4T49.XML takes slot 49 directly.
                F4tNumberX = 49
                FreeSpotFound = False
                MainStartup.ControllerExists49 = True
            End If
        End If

        If FreeSpotFound = True Then
            If File.Exists(NewSettingTemp & "\SettingsF4T50.XML") = True Then
                SetupInfoTemp = GetSetupInfo.ReadFile(MainStartup.SetupInfo50, "SettingsF4T50.XML")
                ' Slot 50 is the last one tested. A True result here leaves FreeSpotFound True and
                ' the fallback number in place.
                If CheckComArray.Formatch(SetupInfoTemp, 50) = False Then
                    F4tNumberX = 50
                    FreeSpotFound = False
                    MainStartup.ControllerExists50 = True
                    MainStartup.ControlMain50.Name = "ControlMain50"
                End If
            Else
                F4tNumberX = 50
                FreeSpotFound = False
                MainStartup.ControllerExists50 = True
            End If
        End If

        ' If all 50 slots were taken, F4tNumberX still holds DataGridView1.RowCount + 1, and no
        ' ControllerExists flag was set by the scan.
        Dim F4tNumberY As String = F4tNumberX.ToString
        ' SaveFileX is still empty at this point. The later save builds its file path from
        ' SaveFileX after this call, so that save depends on this call supplying the file name.
        SelectForm.Used(F4tNumberY, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SaveFileX, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The slot number goes into the settings right after the first binding call, so the
        ' port-number checks below can fall back to it.
        SetupInfoTemp.F4tNumber = F4tNumberX
        ' M is the loop index used by whichever case of the port-list Select below runs.
        Dim M As Integer

        ' A checked box selects a serial RTU link; an unchecked box selects a TCP link built from
        ' the IP label.
        If ModbusRTUCkBx.Checked = True Then
            ' The combo text loses its "COM" prefix, so "COM5" becomes "5". If no port is
            ' selected, SelectedItem is Nothing and ToString throws.
            Dim PortNumber As String = PortCmboBx.SelectedItem.ToString.Replace("COM", "")
            ' ComType is set to True only on this serial branch. The TCP branch leaves it as it
            ' was.
            SetupInfoTemp.ComType = True
            ' NewPortNumber is compared with False, which converts to 0. A nonzero result becomes
            ' ComPortNumber. Zero falls back to the new slot's own number.
            NewPortNumber = (Duplicate.PortCheck(PortNumber))
            If NewPortNumber <> False Then
                ' Example: a PortCheck result of 3 stores ComPortNumber 3. After polling, slot 3's
                ' settings file is then the one rewritten with the merged port list, unless the
                ' digits in ComPort's name override this value below.
                SetupInfoTemp.ComPortNumber = NewPortNumber
            Else
                ' Example: a result of 0 for new slot 6 stores ComPortNumber 6. F4tNumber and
                ' ComPortNumber then match, so no other slot's file is rewritten after polling.
                SetupInfoTemp.ComPortNumber = F4tNumberX
            End If
            ' ComPort keeps the bare number text, for example "5". It is used again when the
            ' link's connection is set further down.
            SetupInfoTemp.ComPort = PortNumber
            ' For serial links the IP text is cleared, so no stale address is shown or stored with
            ' this controller.
            IPLabel.Text = ""
        Else
            ' IPLabel must hold four dot-separated parts; index 3 is the fourth part. Text with
            ' fewer parts throws IndexOutOfRangeException here, outside any Try.
            If IPLabel.Text = "" Then
                ' The placeholder splits into four "000" parts, so IPCheck receives "000" and each
                ' octet later parses as 0.
                IPLabel.Text = "000.000.000.000"
            End If
            CurrentIParray = IPLabel.Text.Split(".")
            ' Only the fourth part, "20" in that example, is passed to IPCheck.
            NewPortNumber = Duplicate.IPCheck(CurrentIParray(3))
            If NewPortNumber <> False Then
                ' As on the serial path, a nonzero result is kept as ComPortNumber, and zero falls
                ' back to the new slot's number.
                SetupInfoTemp.ComPortNumber = NewPortNumber
            Else
                SetupInfoTemp.ComPortNumber = F4tNumberX
            End If

        End If
        ' The second binding call runs after ComPortNumber and the port fields have been filled
        ' in. ComPort is read from this call onward.
        F4tNumberY = F4tNumberX.ToString
        SelectForm.Used(F4tNumberY, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SaveFileX, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim PortChange As Integer = 0
        ' If ComPort's name contains digits, those digits become PortChange and replace
        ' ComPortNumber; for example, a name ending in 12 gives 12. A name without digits leaves
        ' PortChange at 0. No case below matches 0, so no port array is updated and
        ' SetupInfoTemp.ComPortArray keeps its previous contents.
        If Regex.IsMatch(ComPort.Name, "\d") Then
            ' All non-digits are stripped before parsing, so a name with more digits than fit in
            ' an Integer throws OverflowException here.
            PortChange = Integer.Parse(Regex.Replace(ComPort.Name, "[^\d]", ""))
            ' This assignment runs after PortCheck or IPCheck has set ComPortNumber. When
            ' ComPort's name contains digits, those digits therefore decide which slot's settings
            ' file is rewritten with the merged port list after polling.
            SetupInfoTemp.ComPortNumber = PortChange
        End If
        M = 0
        ' PortChange is the slot number that owns the shared port list. The new slot is written
        ' into the first zero entry of that slot's ComPortArray, because zero marks an unused
        ' entry. If no entry is zero, the new slot is not added. The owner's LastSerialComs
        ' records the new slot either way.
        Select Case PortChange
            ' Example: ComPort's name yields 1, ComPortArray1 holds {1, 0, 0, …} and the new slot
            ' is 4. Entry 1 becomes 4, giving {1, 4, 0, …}, and that list is copied into
            ' SetupInfoTemp.ComPortArray.
            Case 1
                ' LastSerialComs1 is overwritten on each call, so it holds the slot most recently
                ' added to list 1.
                MainStartup.LastSerialComs1 = F4tNumberX
                ' The loop stops at the first empty entry, so each call adds the new slot at most
                ' once.
                For M = 0 To MainStartup.ComPortArray1.Length - 1
                    If MainStartup.ComPortArray1(M) = 0 Then
                        MainStartup.ComPortArray1(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                ' Array.Copy copies as many entries as the destination holds, so the source array
                ' must be at least as long as SetupInfoTemp.ComPortArray, or Array.Copy throws
                ' ArgumentException.
                Array.Copy(MainStartup.ComPortArray1, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Cases 2 to 5 repeat case 1 with their own LastSerialComs and ComPortArray members,
            ' and they do not assign NewTab.
            Case 2
                MainStartup.LastSerialComs2 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray2.Length - 1
                    If MainStartup.ComPortArray2(M) = 0 Then
                        MainStartup.ComPortArray2(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray2, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 3
                MainStartup.LastSerialComs3 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray3.Length - 1
                    If MainStartup.ComPortArray3(M) = 0 Then
                        MainStartup.ComPortArray3(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray3, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 4
                MainStartup.LastSerialComs4 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray4.Length - 1
                    If MainStartup.ComPortArray4(M) = 0 Then
                        MainStartup.ComPortArray4(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray4, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 5
                MainStartup.LastSerialComs5 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray5.Length - 1
                    If MainStartup.ComPortArray5(M) = 0 Then
                        MainStartup.ComPortArray5(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray5, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            ' From slot 6 upward, each case also selects that slot's tab and sets the slot's
            ' ControllerExists flag.
            Case 6
                ' NewTab is chosen from PortChange, the number taken from ComPort's name, so the
                ' page added on success is MainStartup's F4T page with that number. When the
                ' digits equal the new slot, as for slot 6 on its own port, it is the new slot's
                ' own page.
                NewTab = MainStartup.F4T6
                ' This raises ControllerExists for slot PortChange. When PortChange equals the new
                ' slot, it is the same flag the scan already set.
                MainStartup.ControllerExists6 = True
                MainStartup.LastSerialComs6 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray6.Length - 1
                    If MainStartup.ComPortArray6(M) = 0 Then
                        MainStartup.ComPortArray6(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray6, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            ' Example: list 7 holds {7, 12, 0, …} and the new slot is 15. Entry 2 becomes 15, and
            ' the copy leaves SetupInfoTemp.ComPortArray as {7, 12, 15, 0, …}.
            Case 7
                NewTab = MainStartup.F4T7
                MainStartup.ControllerExists7 = True
                MainStartup.LastSerialComs7 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray7.Length - 1
                    If MainStartup.ComPortArray7(M) = 0 Then
                        MainStartup.ComPortArray7(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray7, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 8
                NewTab = MainStartup.F4T8
                MainStartup.ControllerExists8 = True
                MainStartup.LastSerialComs8 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray8.Length - 1
                    If MainStartup.ComPortArray8(M) = 0 Then
                        MainStartup.ComPortArray8(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray8, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 9
                NewTab = MainStartup.F4T9
                MainStartup.ControllerExists9 = True
                MainStartup.LastSerialComs9 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray10.Length - 1
                    If MainStartup.ComPortArray9(M) = 0 Then
                        MainStartup.ComPortArray9(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray9, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 10
                NewTab = MainStartup.F4T10
                MainStartup.ControllerExists10 = True
                MainStartup.LastSerialComs10 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray10.Length - 1
                    If MainStartup.ComPortArray10(M) = 0 Then
                        MainStartup.ComPortArray10(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray10, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 11
                NewTab = MainStartup.F4T11
                MainStartup.ControllerExists11 = True
                MainStartup.LastSerialComs11 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray11.Length - 1
                    If MainStartup.ComPortArray11(M) = 0 Then
                        MainStartup.ComPortArray11(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray11, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 12
                NewTab = MainStartup.F4T12
                MainStartup.ControllerExists12 = True
                MainStartup.LastSerialComs12 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray12.Length - 1
                    If MainStartup.ComPortArray12(M) = 0 Then
                        MainStartup.ComPortArray12(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray12, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 13
                NewTab = MainStartup.F4T13
                MainStartup.ControllerExists13 = True
                MainStartup.LastSerialComs13 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray13.Length - 1
                    If MainStartup.ComPortArray13(M) = 0 Then
                        MainStartup.ComPortArray13(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray13, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 14
                NewTab = MainStartup.F4T14
                MainStartup.ControllerExists14 = True
                MainStartup.LastSerialComs14 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray14.Length - 1
                    If MainStartup.ComPortArray14(M) = 0 Then
                        MainStartup.ComPortArray14(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray14, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 15
                NewTab = MainStartup.F4T15
                MainStartup.ControllerExists15 = True
                MainStartup.LastSerialComs15 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray15.Length - 1
                    If MainStartup.ComPortArray15(M) = 0 Then
                        MainStartup.ComPortArray15(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray15, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 16
                NewTab = MainStartup.F4T16
                MainStartup.ControllerExists16 = True
                MainStartup.LastSerialComs16 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray16.Length - 1
                    If MainStartup.ComPortArray16(M) = 0 Then
                        MainStartup.ComPortArray16(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray16, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 17
                NewTab = MainStartup.F4T17
                MainStartup.ControllerExists17 = True
                MainStartup.LastSerialComs17 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray17.Length - 1
                    If MainStartup.ComPortArray17(M) = 0 Then
                        MainStartup.ComPortArray17(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray17, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 18
                NewTab = MainStartup.F4T18
                MainStartup.ControllerExists18 = True
                MainStartup.LastSerialComs18 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray18.Length - 1
                    If MainStartup.ComPortArray18(M) = 0 Then
                        MainStartup.ComPortArray18(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray18, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)


            Case 19
                NewTab = MainStartup.F4T19
                MainStartup.ControllerExists19 = True
                MainStartup.LastSerialComs19 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray19.Length - 1
                    If MainStartup.ComPortArray19(M) = 0 Then
                        MainStartup.ComPortArray19(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray19, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)


            Case 20
                NewTab = MainStartup.F4T20
                MainStartup.ControllerExists20 = True
                MainStartup.LastSerialComs20 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray20.Length - 1
                    If MainStartup.ComPortArray20(M) = 0 Then
                        MainStartup.ComPortArray20(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray20, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)


            Case 21
                NewTab = MainStartup.F4T21
                MainStartup.ControllerExists21 = True
                MainStartup.LastSerialComs21 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray21.Length - 1
                    If MainStartup.ComPortArray21(M) = 0 Then
                        MainStartup.ComPortArray21(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray21, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 22
                NewTab = MainStartup.F4T22
                MainStartup.ControllerExists22 = True
                MainStartup.LastSerialComs22 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray22.Length - 1
                    If MainStartup.ComPortArray22(M) = 0 Then
                        MainStartup.ComPortArray22(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray22, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)


            Case 23
                NewTab = MainStartup.F4T23
                MainStartup.ControllerExists23 = True
                MainStartup.LastSerialComs23 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray23.Length - 1
                    If MainStartup.ComPortArray23(M) = 0 Then
                        MainStartup.ComPortArray23(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray23, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)


            Case 24
                NewTab = MainStartup.F4T24
                MainStartup.ControllerExists24 = True
                MainStartup.LastSerialComs24 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray24.Length - 1
                    If MainStartup.ComPortArray24(M) = 0 Then
                        MainStartup.ComPortArray24(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray24, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            ' Array.Copy here copies as many entries as SetupInfoTemp.ComPortArray holds. With
            ' both arrays at 50 entries, the whole list is copied.
            Case 25
                NewTab = MainStartup.F4T25
                MainStartup.ControllerExists25 = True
                MainStartup.LastSerialComs25 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray25.Length - 1
                    If MainStartup.ComPortArray25(M) = 0 Then
                        MainStartup.ComPortArray25(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray25, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 26
                NewTab = MainStartup.F4T26
                MainStartup.ControllerExists26 = True
                MainStartup.LastSerialComs26 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray26.Length - 1
                    If MainStartup.ComPortArray26(M) = 0 Then
                        MainStartup.ComPortArray26(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray26, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 27
                NewTab = MainStartup.F4T27
                MainStartup.ControllerExists27 = True
                MainStartup.LastSerialComs27 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray27.Length - 1
                    If MainStartup.ComPortArray27(M) = 0 Then
                        MainStartup.ComPortArray27(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray27, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 28
                NewTab = MainStartup.F4T28
                MainStartup.ControllerExists28 = True
                MainStartup.LastSerialComs28 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray28.Length - 1
                    If MainStartup.ComPortArray28(M) = 0 Then
                        MainStartup.ComPortArray28(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray28, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 29
                NewTab = MainStartup.F4T29
                MainStartup.ControllerExists29 = True
                MainStartup.LastSerialComs29 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray29.Length - 1
                    If MainStartup.ComPortArray29(M) = 0 Then
                        MainStartup.ComPortArray29(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray29, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 30
                NewTab = MainStartup.F4T30
                MainStartup.ControllerExists30 = True
                MainStartup.LastSerialComs30 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray30.Length - 1
                    If MainStartup.ComPortArray30(M) = 0 Then
                        MainStartup.ComPortArray30(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray30, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 31
                NewTab = MainStartup.F4T31
                MainStartup.ControllerExists31 = True
                MainStartup.LastSerialComs31 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray31.Length - 1
                    If MainStartup.ComPortArray31(M) = 0 Then
                        MainStartup.ComPortArray31(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray31, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 32
                NewTab = MainStartup.F4T32
                MainStartup.ControllerExists32 = True
                MainStartup.LastSerialComs32 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray32.Length - 1
                    If MainStartup.ComPortArray32(M) = 0 Then
                        MainStartup.ComPortArray32(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray32, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 33
                NewTab = MainStartup.F4T33
                MainStartup.ControllerExists33 = True
                MainStartup.LastSerialComs33 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray33.Length - 1
                    If MainStartup.ComPortArray33(M) = 0 Then
                        MainStartup.ComPortArray33(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray33, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 34
                NewTab = MainStartup.F4T34
                MainStartup.ControllerExists34 = True
                MainStartup.LastSerialComs34 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray34.Length - 1
                    If MainStartup.ComPortArray34(M) = 0 Then
                        MainStartup.ComPortArray34(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray34, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 35
                NewTab = MainStartup.F4T35
                MainStartup.ControllerExists35 = True
                MainStartup.LastSerialComs35 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray35.Length - 1
                    If MainStartup.ComPortArray35(M) = 0 Then
                        MainStartup.ComPortArray35(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray35, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 36
                NewTab = MainStartup.F4T36
                MainStartup.ControllerExists36 = True
                MainStartup.LastSerialComs36 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray36.Length - 1
                    If MainStartup.ComPortArray36(M) = 0 Then
                        MainStartup.ComPortArray36(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray36, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 37
                NewTab = MainStartup.F4T37
                MainStartup.ControllerExists37 = True
                MainStartup.LastSerialComs37 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray37.Length - 1
                    If MainStartup.ComPortArray37(M) = 0 Then
                        MainStartup.ComPortArray37(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray37, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 38
                NewTab = MainStartup.F4T38
                MainStartup.ControllerExists38 = True
                MainStartup.LastSerialComs38 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray38.Length - 1
                    If MainStartup.ComPortArray38(M) = 0 Then
                        MainStartup.ComPortArray38(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray38, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 39
                NewTab = MainStartup.F4T39
                MainStartup.ControllerExists39 = True
                MainStartup.LastSerialComs39 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray39.Length - 1
                    If MainStartup.ComPortArray39(M) = 0 Then
                        MainStartup.ComPortArray39(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray39, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 40
                NewTab = MainStartup.F4T40
                MainStartup.ControllerExists40 = True
                MainStartup.LastSerialComs40 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray40.Length - 1
                    If MainStartup.ComPortArray40(M) = 0 Then
                        MainStartup.ComPortArray40(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray40, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 41
                NewTab = MainStartup.F4T41
                MainStartup.ControllerExists41 = True
                MainStartup.LastSerialComs41 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray41.Length - 1
                    If MainStartup.ComPortArray41(M) = 0 Then
                        MainStartup.ComPortArray41(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray41, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 42
                NewTab = MainStartup.F4T42
                MainStartup.ControllerExists42 = True
                MainStartup.LastSerialComs42 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray42.Length - 1
                    If MainStartup.ComPortArray42(M) = 0 Then
                        MainStartup.ComPortArray42(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray42, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 43
                NewTab = MainStartup.F4T43
                MainStartup.ControllerExists43 = True
                MainStartup.LastSerialComs43 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray43.Length - 1
                    If MainStartup.ComPortArray43(M) = 0 Then
                        MainStartup.ComPortArray43(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray43, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 44
                NewTab = MainStartup.F4T44
                MainStartup.ControllerExists44 = True
                MainStartup.LastSerialComs44 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray44.Length - 1
                    If MainStartup.ComPortArray44(M) = 0 Then
                        MainStartup.ComPortArray44(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray44, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 45
                NewTab = MainStartup.F4T45
                MainStartup.ControllerExists45 = True
                MainStartup.LastSerialComs45 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray45.Length - 1
                    If MainStartup.ComPortArray45(M) = 0 Then
                        MainStartup.ComPortArray45(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray45, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            Case 46
                NewTab = MainStartup.F4T46
                MainStartup.ControllerExists46 = True
                MainStartup.LastSerialComs46 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray46.Length - 1
                    If MainStartup.ComPortArray46(M) = 0 Then
                        MainStartup.ComPortArray46(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray46, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 47
                NewTab = MainStartup.F4T47
                MainStartup.ControllerExists47 = True
                MainStartup.LastSerialComs47 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray47.Length - 1
                    If MainStartup.ComPortArray47(M) = 0 Then
                        MainStartup.ComPortArray47(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray47, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 48
                NewTab = MainStartup.F4T48
                MainStartup.ControllerExists48 = True
                MainStartup.LastSerialComs48 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray48.Length - 1
                    If MainStartup.ComPortArray48(M) = 0 Then
                        MainStartup.ComPortArray48(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray48, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
            Case 49
                NewTab = MainStartup.F4T49
                MainStartup.ControllerExists49 = True
                MainStartup.LastSerialComs49 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray49.Length - 1
                    If MainStartup.ComPortArray49(M) = 0 Then
                        MainStartup.ComPortArray49(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray49, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

            ' A PortChange above 50 matches no case, so like 0 it leaves every port list, every
            ' LastSerialComs value and NewTab unchanged.
            Case 50
                NewTab = MainStartup.F4T50
                MainStartup.ControllerExists50 = True
                MainStartup.LastSerialComs50 = F4tNumberX
                For M = 0 To MainStartup.ComPortArray50.Length - 1
                    If MainStartup.ComPortArray50(M) = 0 Then
                        MainStartup.ComPortArray50(M) = F4tNumberX
                        Exit For
                    End If
                Next M
                Array.Copy(MainStartup.ComPortArray50, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
        End Select

        ' The untouched default name gets the slot number appended; slot 7 becomes "F4 Name 7".
        If F4NameTxtBx.Text = "F4 Name" Then
            F4NameTxtBx.Text = "F4 Name " + F4tNumberX.ToString
        End If
        ' Convert.ToInt16 throws FormatException on empty or non-numeric text and
        ' OverflowException above 32767, and nothing here catches either.
        SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)

        ' This second test of the checkbox finishes the link setup. The TCP branch parses the
        ' address into the link, and the serial branch sets the baud rate and framing.
        If ModbusRTUCkBx.Checked = False Then
            ' An empty IP label gets a zero placeholder, but this changes only the stored display
            ' text. The octet array was split earlier.
            If IPLabel.Text = "" Then
                IPLabel.Text = "000.000.000.000"
            End If
            ' The stored text takes the form "Server #: " + IP label + " .ID:" + network address.
            SetupInfoTemp.IPAddress = "Server #: " + IPLabel.Text + " .ID:" + NetworkAddr.Text
            ' The octets are parsed one after another. A bad octet shows the format message and
            ' skips the remaining assignments in the Try, including the TCP connection type and
            ' the poll delay. Setup then continues with the link only partly configured.
            Try

                ' Integer.Parse throws FormatException on a part that is empty or not numeric; for
                ' example, "1a" stops the sequence at that octet.
                ComPort.IPAddr1 = Integer.Parse(CurrentIParray(0))
                ' A failure on this octet or a later one leaves the earlier octets already stored
                ' on the link.
                ComPort.IPAddr2 = Integer.Parse(CurrentIParray(1))
                ComPort.IPAddr3 = Integer.Parse(CurrentIParray(2))
                ComPort.IPAddr4 = Integer.Parse(CurrentIParray(3))
                ' 5000 is handed to the link as its connect timeout. The serial branch sets no
                ' timeout.
                ComPort.ConnectTimeout = 5000
                ' Connection is switched to TCP only after all four octets have parsed.
                ComPort.Connection = enumConnection.TCP_IP
                ' The poll delay is a single MainStartup value, applied on both branches to every
                ' controller configured here.
                ComPort.DelayBetweenPoll = MainStartup.PollDelay
            Catch
                MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            End Try
        Else
            ' Index 0 selects 19200 baud, and any other index selects 9600. The rate is stored
            ' both on the link and as a number in the settings.
            If BaudRateCmboBx.SelectedIndex = 0 Then
                ComPort.BaudRate = enumBaud.B19200
                ' Example: index 0 stores 19200 in the settings and B19200 on the link. Index 1,
                ' or -1 with nothing selected, stores 9600.
                SetupInfoTemp.BaudRate = 19200
            Else
                ComPort.BaudRate = enumBaud.B9600
                SetupInfoTemp.BaudRate = 9600
            End If
            ' Framing is fixed at 8 data bits, no parity and one stop bit, with no option on the
            ' form to change it.
            ComPort.ProtocolMode = enumMode.RTU
            ' These fixed settings overwrite whatever framing ComPort carried from its binding.
            ComPort.Parity = enumParity.NONE
            ComPort.StopBits = enumStopBits.One
            ComPort.DataBits = enumBits.Eight
            ' The link takes the port number parsed from the combo box, for example 5 for COM5.
            ComPort.Connection = SetupInfoTemp.ComPort

            ' The serial branch sets the same shared poll delay as the TCP branch.
            ComPort.DelayBetweenPoll = MainStartup.PollDelay
            ' For serial links the stored text carries the slot number, for example "Slave #: 7"
            ' for slot 7.
            SetupInfoTemp.IPAddress = "Slave #: " + F4tNumberX.ToString
        End If


        ' Only sensor 1 assigns the channel count; sensors 2 and 3 add to it. With sensor 1 set to
        ' YES, YES, NO gives 2 channels. With sensor 1 not YES, the count starts from 0.
        If SensorPresentBtn1.Text = "YES" Then
            SetupInfoTemp.F4ChannelNumber = 1
        Else
            SetupInfoTemp.F4ChannelNumber = 0
        End If

        If SensorPresentBtn2.Text = "YES" Then
            ' Example: with sensor 1 at NO and sensors 2 and 3 at YES, the count goes 0, 1, 2.
            SetupInfoTemp.F4ChannelNumber += 1
        End If
        If SensorPresentBtn3.Text = "YES" Then
            SetupInfoTemp.F4ChannelNumber += 1
        End If
        ' The channel count is copied to the display control so it matches the saved settings.
        ControlMain.F4Channels = SetupInfoTemp.F4ChannelNumber

        ' NetworkAddr is parsed a second time from the same text box, so SetupInfoTemp.NetworkAddr
        ' ends with the same value; the text "5" stores 5.
        SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)


        ' Grid rows are zero-based, so slot 3 uses row 2. The grid writes below use this index.
        SetupInfoTemp.F4TRowNumber = F4tNumberX - 1
        ' F4tNumber is written again after all the port handling. The number saved with the
        ' settings is therefore the new slot's, even when ComPortNumber names another slot.
        SetupInfoTemp.F4tNumber = F4tNumberX
        FreeSpotFound = False
        ' PV2Number is set only when sensor 2 is present. Otherwise it keeps its previous value.
        If SensorPresentBtn2.Text = "YES" Then
            ' Sensor 3 has no matching assignment here. Only PV2Number is touched.
            SetupInfoTemp.PV2Number = 2
        End If
        ' Settings are saved once before polling and again after each of the menu and address
        ' steps below, so the stored copy follows each of those steps.
        SaveSettings.F4SaveSetupValues(SetupInfoTemp, ControlMain)
        ' FreeSpotFound is reset to False just before this call and passed in. A True result takes
        ' the save-and-show path; any other result takes the rollback path.
        If GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, DataLogSetup, ProfileEditor, FreeSpotFound) = True Then
            ' DisplayAllMenus and MenuItems run only after polling has started. The second
            ' settings save follows them.
            Display.DisplayAllMenus(SetupInfoTemp)
            SaveMenuPw.MenuItems()
            SaveSettings.F4SaveSetupValues(SetupInfoTemp, ControlMain)
            ' The saves before and after this step both store the same SetupInfoTemp, so the file
            ' reflects any addresses this step sets on it.
            F4SetupExit.SaveAdresses(ComPort, ControlMain, SetupInfoTemp, Control, DataLogSetup, SetupGraph, ProfileEditor, DataLogSettingsTemp)
            SaveSettings.F4SaveSetupValues(SetupInfoTemp, ControlMain)

            ' Check whether the target directory exists. 
            If Directory.Exists(NewSettingTemp) = False Then
                ' The folder is created only when it is missing, because the settings file is
                ' written into it next.
                Directory.CreateDirectory(NewSettingTemp)
            End If
            ' If SaveXML returns False, no message, grid update or tab is shown. The menu file,
            ' the port arrays and the polling below still run.
            If XmlFileHelper.SaveXML(Path.Combine(NewSettingTemp, SaveFileX), SetupInfoTemp, GetType(SetupInfo)) = True Then
                ' The message box uses DefaultDesktopOnly, so it appears on the active desktop
                ' rather than as a child of this form.
                MessageBox.Show("Setup Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)

                ' The grid name cell takes SetupInfoTemp.F4tName as the earlier steps left it. The
                ' text box value is copied into F4tName only after the address cell has been
                ' written.
                MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName
                'move the controller name from setup to the datagridview
                If ComPort.Connection <> enumConnection.TCP_IP Then
                    ' The serial address text reads, for example, "Slave #: 1" for network address
                    ' 1.
                    MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = "Slave #: " & SetupInfoTemp.NetworkAddr
                Else
                    ' The TCP address text reads "Server #:" + IP label + " .ID:" + network
                    ' address.
                    MainStartup.DataGridView1.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = "Server #:" + IPLabel.Text + " .ID:" & SetupInfoTemp.NetworkAddr
                End If
                ' From here on F4tName holds the text box value, which the web grid cell and the
                ' tab caption use. For an untouched default on slot 7, that value is "F4 Name 7".
                SetupInfoTemp.F4tName = F4NameTxtBx.Text

                ' WebGridView2 may not have a row at this index. The resulting exception is
                ' swallowed, and the name is then simply not shown there.
                Try
                    MainStartup.WebGridView2.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("ControllerName").Value = SetupInfoTemp.F4tName
                Catch
                End Try

                ' Inserting at index Count places the tab at the end, the same as Add. The new tab
                ' is always appended last, whatever its slot number.
                If MainStartup.MainTab.TabPages.Count > 1 Then
                    MainStartup.MainTab.TabPages.Insert(MainStartup.MainTab.TabPages.Count, NewTab)
                Else
                    ' With zero or one page, Add appends the tab, the same position that Insert at
                    ' Count would give.
                    MainStartup.MainTab.TabPages.Add(NewTab)
                End If

                ' The tab caption uses the name taken from the text box just above.
                NewTab.Text = SetupInfoTemp.F4tName

                ' ControlMain is moved into the tab before it is made visible, so it is never
                ' shown outside a tab.
                NewTab.Controls.Add(ControlMain)
                ControlMain.Visible = True

            End If
            Dim RenewSyncTempReal As String

            ' Menus are stored in their own file, separate from the per-slot settings files.
            RenewSyncTempReal = "SettingsF4TM.XML"

            ' The folder path is rebuilt exactly as at the start of the handler, under the
            ' machine-wide application data folder that all users of the computer share.
            NewSettingTemp = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' The menu file sits in the same folder as the numbered slot files, but its name ends
            ' in "M" rather than a slot number.
            Dim fullFileName As String = Path.Combine(NewSettingTemp, RenewSyncTempReal)
            ' Check whether the target directory exists. 
            If Directory.Exists(NewSettingTemp) = False Then
                Directory.CreateDirectory(NewSettingTemp)
                ' MenuItems was already called once after polling started. This second call
                ' happens only when the folder had to be created.
                SaveMenuPw.MenuItems()
            End If

            ' The return value of SaveXML is not checked, so a failed menu save passes silently
            ' and the handler carries on.
            XmlFileHelper.SaveXML(fullFileName, MainStartup.Menus, GetType(MenuMgr))
            ' Dim TempPortarray(49) declares 50 entries, indexes 0 to 49. The copy below therefore
            ' needs SetupInfoTemp.ComPortArray to have at least 50 entries.
            Dim TempPortarray(49) As Integer
            ' A working copy lets the same list be written into the slot's own array and, when the
            ' port is shared, into the owner's settings file.
            Array.Copy(SetupInfoTemp.ComPortArray, TempPortarray, TempPortarray.Length)


            ' The merged port list is written back into the new slot's own array. The copy length
            ' is the destination's length, so that array must not be longer than 50 entries.
            Select Case SetupInfoTemp.F4tNumber
                ' Example: slot 4 joined list 1 as {1, 4, 0, …}. Case 4 below writes that same
                ' list into ComPortArray4, so slot 4's own array matches the owner's.
                Case 1
                    Array.Copy(TempPortarray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                Case 2
                    Array.Copy(TempPortarray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                Case 3
                    Array.Copy(TempPortarray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                Case 4
                    Array.Copy(TempPortarray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                Case 5
                    Array.Copy(TempPortarray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                Case 6
                    Array.Copy(TempPortarray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                Case 7
                    Array.Copy(TempPortarray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                Case 8
                    Array.Copy(TempPortarray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                Case 9
                    Array.Copy(TempPortarray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                Case 10
                    Array.Copy(TempPortarray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                Case 11
                    Array.Copy(TempPortarray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                Case 12
                    Array.Copy(TempPortarray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                Case 13
                    Array.Copy(TempPortarray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                Case 14
                    Array.Copy(TempPortarray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                Case 15
                    Array.Copy(TempPortarray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                Case 16
                    Array.Copy(TempPortarray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                Case 17
                    Array.Copy(TempPortarray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                Case 18
                    Array.Copy(TempPortarray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                Case 19
                    Array.Copy(TempPortarray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                Case 20
                    Array.Copy(TempPortarray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                Case 21
                    Array.Copy(TempPortarray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                Case 22
                    Array.Copy(TempPortarray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                Case 23
                    Array.Copy(TempPortarray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                Case 24
                    Array.Copy(TempPortarray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                Case 25
                    Array.Copy(TempPortarray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                Case 26
                    Array.Copy(TempPortarray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)

                Case 27
                    Array.Copy(TempPortarray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                Case 28
                    Array.Copy(TempPortarray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                Case 29
                    Array.Copy(TempPortarray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                Case 30
                    Array.Copy(TempPortarray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                Case 31
                    Array.Copy(TempPortarray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                Case 32
                    Array.Copy(TempPortarray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                Case 33
                    Array.Copy(TempPortarray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                Case 34
                    Array.Copy(TempPortarray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                Case 35
                    Array.Copy(TempPortarray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                Case 36
                    Array.Copy(TempPortarray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                Case 37
                    Array.Copy(TempPortarray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                Case 38
                    Array.Copy(TempPortarray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                Case 39
                    Array.Copy(TempPortarray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                Case 40
                    Array.Copy(TempPortarray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)

                Case 41
                    Array.Copy(TempPortarray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                Case 42
                    Array.Copy(TempPortarray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                Case 43
                    Array.Copy(TempPortarray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                Case 44
                    Array.Copy(TempPortarray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                Case 45
                    Array.Copy(TempPortarray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                Case 46
                    Array.Copy(TempPortarray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                Case 47
                    Array.Copy(TempPortarray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                Case 48
                    Array.Copy(TempPortarray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                Case 49
                    Array.Copy(TempPortarray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                Case 50
                    Array.Copy(TempPortarray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
            End Select

            ' When the port is owned by another slot, that slot's settings file is read back into
            ' SetupInfoTemp. It receives the merged port array and is saved under the owner's file
            ' name. From here on SetupInfoTemp holds the owner's settings, so the polling call and
            ' the chart axes below use the owner's values.
            If SetupInfoTemp.F4tNumber <> SetupInfoTemp.ComPortNumber Then
                ' The file name is built from the owning slot's number; for example, ComPortNumber
                ' 3 reads "SettingsF4T3.XML".
                SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML")
                ' The owner's port list is replaced in full by the merged list. For example, slot
                ' 1's settings then hold {1, 4, 0, …} after slot 4 joined its port.
                Array.Copy(TempPortarray, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                ' SaveFileX now names the owner's file, for example "SettingsF4T1.XML" when
                ' ComPortNumber is 1.
                SaveFileX = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
                ' The result of this save is not checked.
                XmlFileHelper.SaveXML(Path.Combine(NewSettingTemp, SaveFileX), SetupInfoTemp, GetType(SetupInfo))
            End If

            'If the last row of datagridview1.rows is blank I need to delete it

            Try
                ' LastRow 0 means the grid has a single row, and that row is never removed.
                ' Otherwise a last row with an empty name is dropped. Any exception from a missing
                ' column or row is swallowed.
                Dim LastRow As Integer
                ' An empty grid gives -1, which passes the test below and makes the Item lookup
                ' throw into the Catch.
                LastRow = MainStartup.DataGridView1.Rows.Count - 1
                If LastRow <> 0 Then


                    ' A cell whose Value is Nothing compares equal to "" under Visual Basic's
                    ' late-bound comparison. A row whose name cell was never set is therefore
                    ' removed as well.
                    If MainStartup.DataGridView1.Rows.Item(LastRow).Cells("F4tName").Value = "" Then
                        ' Rows.Count - 1 is recomputed here and equals LastRow, so the row just
                        ' tested is the one removed.
                        MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                    End If
                End If
            Catch

            End Try
            ' Polling receives the current SetupInfoTemp, which holds the owning slot's settings
            ' when the port is shared.
            ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)

        Else
            ' The rollback path runs when polling could not be started. The ControllerExists flag
            ' set during the slot search is not cleared here.
            MessageBox.Show("F4 Communication Error, it will not be activated")
            'error in communication don't display
            Try
                ' The last grid row is removed, on the basis that the newest controller's row is
                ' last. If the grid is empty, the exception is swallowed.
                MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
            Catch
            End Try
            ' AndAlso means the page lookup runs only when that index exists. The Contains test
            ' then keeps a page that holds some other display from being removed.
            Try
                ' The tab index used here is the slot number itself. For slot 3, the tab at index
                ' 3 is removed, which is the fourth tab, but only when it holds the new
                ' controller's display.
                If MainStartup.MainTab.TabPages.Count > F4tNumberX AndAlso MainStartup.MainTab.TabPages(F4tNumberX).Controls.Contains(ControlMain) Then
                    MainStartup.MainTab.TabPages.RemoveAt(F4tNumberX)
                End If
            Catch
            End Try


            ' The index is zero-based, so slot 3 passes 2, the same value F4TRowNumber would hold.
            RemoveArray.Item(SetupInfoTemp, F4tNumberX - 1, SetupInfoTemp.ComPortArray)

            ' After a failed setup, both the login and logout menu items are made visible.
            MainStartup.LoginMenuItem1.Visible = True
            MainStartup.LogoutMenuItem.Visible = True

        End If


        ' The flag is reset so that both paths leave the handler in the same state.
        FreeSpotFound = False

        ' Close does not end this handler, so the chart, flag and Show steps below still run after
        ' the form closes, on both the success and the failure path.
        Me.Close()


        ' The left Y axis takes its limits from the L values, and the right Y2 axis from the R
        ' values. These are read after the form has closed, from whichever settings SetupInfoTemp
        ' holds at that point.
        ControlMain.Chart1.ChartAreas.Item(0).AxisY.Minimum = SetupInfoTemp.YaxisMinL
        ControlMain.Chart1.ChartAreas.Item(0).AxisY.Maximum = SetupInfoTemp.YaxisMaxL
        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Minimum = SetupInfoTemp.YaxisMinR
        ControlMain.Chart1.ChartAreas.Item(0).AxisY2.Maximum = SetupInfoTemp.YaxisMaxR

        ' FirstTimeFlag2 is set to 1 on both paths, after the chart axes have been set.
        MainStartup.FirstTimeFlag2 = 1

        ' The main window is shown on both the success and the failure path.
        MainStartup.Show()

    End Sub

End Class
