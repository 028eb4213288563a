''' <summary>
''' Starts data logging for one controller view at startup. It loads that controller's log settings
''' file if one exists, copies the settings into the matching shared MainStartup slot, then reads
''' the controller's profile status register. Logging starts only when the status is 149 or 2 and
''' the enable label still reads "OFF". In that case it reads the active profile name or current
''' file number, clears the data viewer grid, creates the data file, builds the header row and sets
''' the logging timer from the interval and units in the settings. Each controller read follows the
''' same order: ReadHoldingRegisters defines slot 0, UpdateOnce(0) polls it once, and
''' WaitFor.F4CommOK must pass before Register(0, n) is read.
''' </summary>
Public Class EnableDataLog
    Public Shared Sub AtStartup(ControlMain As Main1, DataLogSettingsTemp As DataLogSettings)

        ' A new instance is created on each call, so slot 0 holds only the reads defined below.
        Dim F4Mbaxp As New AxMBAXPLib.AxMbaxp
        Dim SetupInfo As SetupInfo = MainStartup.SetupInfo1
        Dim SetupEdit As SetupEdit = My.Forms.ISetupEdit1
        Dim Control As Control1 = My.Forms.IControl1
        Dim Alarm1 As Alarm1 = My.Forms.IAlarm1_1
        Dim Alarm2 As Alarm2 = My.Forms.IAlarm2_1
        Dim Limit As Limit = My.Forms.ILimit1
        Dim SetupGraph As SetupGraph = My.Forms.ISetupGraph1
        Dim Tune As Tune = My.Forms.Itune1
        Dim SoftAlarms As SoftAlarms = My.Forms.ISoftAlarms1
        Dim ProfileEditor As ProfileEditor = My.Forms.IProfileEditor1
        Dim DataLogSetup As DataLogSetup = My.Forms.IDataLogSetup1
        Dim ViewData As ViewData = My.Forms.IViewData1
        Dim Profile As Profile1 = My.Forms.IProfile1_1
        Dim F4SetupEdit As F4SetupEdit = My.Forms.IF4SetupEdit1
        Dim FileName As String = ""
        Dim PMSetupEdit As PMSetupEdit = My.Forms.IPMSetupEdit1
        Dim DataLogSettings As DataLogSettings = MainStartup.DataLogSettings1
        Dim Variables As Variables = My.Forms.IVariables1
        Dim Analog As Analog
        Dim Database As Database
        Dim ReportMgr As ReportMgr = MainStartup.ReportSettings1
        Dim PidSet As PidSets
        Dim Tolerance As Tolerance
        Dim F4status As Integer
        ' SelectForm.Used gets ControlMain's name along with the form, settings and controller
        ' references gathered above; Analog, Database, Tolerance and PidSet have no value before
        ' this call.
        SelectForm.Used(ControlMain.Name, ControlMain, F4Mbaxp, SetupInfo, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportMgr, Tolerance, PidSet)
        ' Path.Combine with one argument returns its input unchanged, so the backslash in the
        ' literal joins the parts. CommonApplicationData is the machine-wide data folder, not a
        ' per-user one.
        Dim FilePath As String = (System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\ProcessView\Settings"))
        ' There is one settings file per controller number; for example, F4tNumber 3 gives
        ' DataLogSettings3.XML.
        Dim DataLogSettingsFile As String = "DataLogSettings" & SetupInfo.F4tNumber & ".XML"
        If System.IO.File.Exists(System.IO.Path.Combine(FilePath, DataLogSettingsFile)) Then

            ' Readfile gets the same file name, rebuilt without the folder. If no file exists,
            ' DataLogSettingsTemp keeps what the caller passed in, and those settings are still
            ' used below.
            DataLogSettingsTemp = GetDataLogSettings.Readfile(DataLogSettingsTemp, "DataLogSettings" & SetupInfo.F4tNumber & ".XML")

            ' The loaded settings go into the shared slot that matches the controller number. Only
            ' numbers 1 to 50 have a slot, so any other number updates none, but the settings
            ' still drive the rest of this call.
            Select Case SetupInfo.F4tNumber
                Case = 1
                    MainStartup.DataLogSettings1 = DataLogSettingsTemp
                Case = 2
                    MainStartup.DataLogSettings2 = DataLogSettingsTemp
                Case = 3
                    MainStartup.DataLogSettings3 = DataLogSettingsTemp
                Case = 4
                    MainStartup.DataLogSettings4 = DataLogSettingsTemp
                Case = 5
                    MainStartup.DataLogSettings5 = DataLogSettingsTemp
                Case = 6
                    MainStartup.DataLogSettings6 = DataLogSettingsTemp
                Case = 7
                    MainStartup.DataLogSettings7 = DataLogSettingsTemp
                Case = 8
                    MainStartup.DataLogSettings8 = DataLogSettingsTemp
                Case = 9
                    MainStartup.DataLogSettings9 = DataLogSettingsTemp
                Case = 10
                    MainStartup.DataLogSettings10 = DataLogSettingsTemp
                Case = 11
                    MainStartup.DataLogSettings11 = DataLogSettingsTemp
                Case = 12
                    MainStartup.DataLogSettings12 = DataLogSettingsTemp
                Case = 13
                    MainStartup.DataLogSettings13 = DataLogSettingsTemp
                Case = 14
                    MainStartup.DataLogSettings14 = DataLogSettingsTemp
                Case = 15
                    MainStartup.DataLogSettings15 = DataLogSettingsTemp
                Case = 16
                    MainStartup.DataLogSettings16 = DataLogSettingsTemp
                Case = 17
                    MainStartup.DataLogSettings17 = DataLogSettingsTemp
                Case = 18
                    MainStartup.DataLogSettings18 = DataLogSettingsTemp
                Case = 19
                    MainStartup.DataLogSettings19 = DataLogSettingsTemp
                Case = 20
                    MainStartup.DataLogSettings20 = DataLogSettingsTemp
                Case = 21
                    MainStartup.DataLogSettings21 = DataLogSettingsTemp
                Case = 22
                    MainStartup.DataLogSettings22 = DataLogSettingsTemp
                Case = 23
                    MainStartup.DataLogSettings23 = DataLogSettingsTemp
                Case = 24
                    MainStartup.DataLogSettings24 = DataLogSettingsTemp
                Case = 25
                    MainStartup.DataLogSettings25 = DataLogSettingsTemp
                Case = 26
                    MainStartup.DataLogSettings26 = DataLogSettingsTemp
                Case = 27
                    MainStartup.DataLogSettings27 = DataLogSettingsTemp
                Case = 28
                    MainStartup.DataLogSettings28 = DataLogSettingsTemp
                Case = 29
                    MainStartup.DataLogSettings29 = DataLogSettingsTemp
                Case = 30
                    MainStartup.DataLogSettings30 = DataLogSettingsTemp
                Case = 31
                    MainStartup.DataLogSettings31 = DataLogSettingsTemp
                Case = 32
                    MainStartup.DataLogSettings32 = DataLogSettingsTemp
                Case = 33
                    MainStartup.DataLogSettings33 = DataLogSettingsTemp
                Case = 34
                    MainStartup.DataLogSettings34 = DataLogSettingsTemp
                Case = 35
                    MainStartup.DataLogSettings35 = DataLogSettingsTemp
                Case = 36
                    MainStartup.DataLogSettings36 = DataLogSettingsTemp
                Case = 37
                    MainStartup.DataLogSettings37 = DataLogSettingsTemp
                Case = 38
                    MainStartup.DataLogSettings38 = DataLogSettingsTemp
                Case = 39
                    MainStartup.DataLogSettings39 = DataLogSettingsTemp
                Case = 40
                    MainStartup.DataLogSettings40 = DataLogSettingsTemp
                Case = 41
                    MainStartup.DataLogSettings41 = DataLogSettingsTemp
                Case = 42
                    MainStartup.DataLogSettings42 = DataLogSettingsTemp
                Case = 43
                    MainStartup.DataLogSettings43 = DataLogSettingsTemp
                Case = 44
                    MainStartup.DataLogSettings44 = DataLogSettingsTemp
                Case = 45
                    MainStartup.DataLogSettings45 = DataLogSettingsTemp
                Case = 46
                    MainStartup.DataLogSettings46 = DataLogSettingsTemp
                Case = 47
                    MainStartup.DataLogSettings47 = DataLogSettingsTemp
                Case = 48
                    MainStartup.DataLogSettings48 = DataLogSettingsTemp
                Case = 49
                    MainStartup.DataLogSettings49 = DataLogSettingsTemp
                Case = 50
                    MainStartup.DataLogSettings50 = DataLogSettingsTemp
            End Select
        End If
        ' This runs whether or not a file was loaded, so the folder comes from the caller's
        ' settings when no file was found.
        ControlMain.FolderPath = DataLogSettingsTemp.DataFileFolderPath
        ' Defines slot 0 as one register at the profile status address, with no offset added.
        F4Mbaxp.ReadHoldingRegisters(0, CShort(SetupInfo.NetworkAddr), ControlMain.ProfileStatusAddr, 1, MainStartup.UpdateRate0)

        F4Mbaxp.UpdateOnce(0)

        ' If communication is not confirmed, F4status stays at its default of 0. That fails the
        ' check below, so nothing is enabled.
        If WaitFor.F4CommOK(F4Mbaxp) = True Then F4status = CInt(F4Mbaxp.Register(0, 0))

        ' Status 149 or status 2 passes only when the label reads "OFF".
        If (F4status = 149 Or F4status = 2) And ControlMain.EnableLbl.Text = "OFF" Then
            ' This default is kept when no branch below replaces it: channels 4 to 9, a Thread
            ' channel whose profile is marked loaded, or a character conversion that throws.
            Dim Temp As String = "Active Profile"
            Dim RuiOffset As Integer = 0
            ' The offset shifts the profile name address by the same amount for all three read
            ' sizes.
            RuiOffset = SetupInfo.RuiOffset

            ' Channel 0 reads 20 registers and channels 1 to 3 read 10, one name character per
            ' register. Above 9 three registers are read, the current file at the third. No new
            ' read is set up here for channels 4 to 9.
            If SetupInfo.F4ChannelNumber = 0 Then
                F4Mbaxp.ReadHoldingRegisters(0, CShort(SetupInfo.NetworkAddr), ControlMain.CurrentProfileAddr + RuiOffset, 20, MainStartup.UpdateRate2)
            ElseIf SetupInfo.F4ChannelNumber < 4 And SetupInfo.F4ChannelNumber <> 0 Then
                F4Mbaxp.ReadHoldingRegisters(0, CShort(SetupInfo.NetworkAddr), ControlMain.CurrentProfileAddr + RuiOffset, 10, MainStartup.UpdateRate2)
            ElseIf SetupInfo.F4ChannelNumber > 9 Then
                F4Mbaxp.ReadHoldingRegisters(0, CShort(SetupInfo.NetworkAddr), ControlMain.CurrentProfileAddr + RuiOffset, 3, MainStartup.UpdateRate2)
            End If

            F4Mbaxp.UpdateOnce(0)

            If WaitFor.F4CommOK(F4Mbaxp) = True Then
                F4status = CInt(F4Mbaxp.Register(0, 0))
            End If

            ' Build Active Profile Name from F4
            If SetupInfo.F4ChannelNumber = 0 Then
                'This is the G2 Main button for each Row "Enable Data Logging"
                '*******************************

                Try
                    ' Each register holds one character code. If any Chr call throws, the empty
                    ' Catch leaves Temp at "Active Profile".
                    Dim F4ProfileName0 As String = Chr(F4Mbaxp.Register(0, 0))
                    Dim F4ProfileName1 As String = Chr(F4Mbaxp.Register(0, 1))
                    Dim F4ProfileName2 As String = Chr(F4Mbaxp.Register(0, 2))
                    Dim F4ProfileName3 As String = Chr(F4Mbaxp.Register(0, 3))
                    Dim F4ProfileName4 As String = Chr(F4Mbaxp.Register(0, 4))
                    Dim F4ProfileName5 As String = Chr(F4Mbaxp.Register(0, 5))
                    Dim F4ProfileName6 As String = Chr(F4Mbaxp.Register(0, 6))
                    Dim F4ProfileName7 As String = Chr(F4Mbaxp.Register(0, 7))
                    Dim F4ProfileName8 As String = Chr(F4Mbaxp.Register(0, 8))
                    Dim F4ProfileName9 As String = Chr(F4Mbaxp.Register(0, 9))
                    Dim F4ProfileName10 As String = Chr(F4Mbaxp.Register(0, 10))
                    Dim F4ProfileName11 As String = Chr(F4Mbaxp.Register(0, 11))
                    Dim F4ProfileName12 As String = Chr(F4Mbaxp.Register(0, 12))
                    Dim F4ProfileName13 As String = Chr(F4Mbaxp.Register(0, 13))
                    Dim F4ProfileName14 As String = Chr(F4Mbaxp.Register(0, 14))
                    Dim F4ProfileName15 As String = Chr(F4Mbaxp.Register(0, 15))
                    Dim F4ProfileName16 As String = Chr(F4Mbaxp.Register(0, 16))
                    Dim F4ProfileName17 As String = Chr(F4Mbaxp.Register(0, 17))
                    Dim F4ProfileName18 As String = Chr(F4Mbaxp.Register(0, 18))
                    Dim F4ProfileName19 As String = Chr(F4Mbaxp.Register(0, 19))

                    Temp = F4ProfileName0 + F4ProfileName1 + F4ProfileName2 + F4ProfileName3 + F4ProfileName4 + F4ProfileName5 + F4ProfileName6 + F4ProfileName7 + F4ProfileName8 + F4ProfileName9 + F4ProfileName10 + F4ProfileName11 + F4ProfileName12 + F4ProfileName13 + F4ProfileName14 + F4ProfileName15 + F4ProfileName16 + F4ProfileName17 + F4ProfileName18 + F4ProfileName19
                    ' Unused registers read as 0 and become null characters, which are removed
                    ' here. A name held in the first five of twenty registers comes out five
                    ' characters long.
                    Temp = Temp.Replace(vbNullChar, "")
                Catch
                End Try

            ElseIf SetupInfo.F4ChannelNumber < 4 And SetupInfo.F4ChannelNumber <> 0 Then
                'This is the G2 Thread button for each Thread "Enable Data Logging"
                '*******************************

                If ControlMain.F4ProfileIsZero = False Then
                    ' Only ten registers are converted here, matching the ten-register read set up
                    ' for channels 1 to 3.
                    Try
                        Dim F4ProfileName0 As String = Chr(F4Mbaxp.Register(0, 0))
                        Dim F4ProfileName1 As String = Chr(F4Mbaxp.Register(0, 1))
                        Dim F4ProfileName2 As String = Chr(F4Mbaxp.Register(0, 2))
                        Dim F4ProfileName3 As String = Chr(F4Mbaxp.Register(0, 3))
                        Dim F4ProfileName4 As String = Chr(F4Mbaxp.Register(0, 4))
                        Dim F4ProfileName5 As String = Chr(F4Mbaxp.Register(0, 5))
                        Dim F4ProfileName6 As String = Chr(F4Mbaxp.Register(0, 6))
                        Dim F4ProfileName7 As String = Chr(F4Mbaxp.Register(0, 7))
                        Dim F4ProfileName8 As String = Chr(F4Mbaxp.Register(0, 8))
                        Dim F4ProfileName9 As String = Chr(F4Mbaxp.Register(0, 9))

                        'This will keep it from using the Main Screen button name for the Thread Screen data logging button if there is name in the CRF profile at the Thread level
                        If ControlMain.F4ProfileLoaded = False Then
                            ' Temp is assigned only when no profile is marked loaded; otherwise it
                            ' keeps "Active Profile".
                            Temp = F4ProfileName0 + F4ProfileName1 + F4ProfileName2 + F4ProfileName3 + F4ProfileName4 + F4ProfileName5 + F4ProfileName6 + F4ProfileName7 + F4ProfileName8 + F4ProfileName9
                            Temp = Temp.Replace(vbNullChar, "")
                        End If
                    Catch
                    End Try
                Else
                    ' Inside this branch the channel is below 4, so the test passes and the name
                    ' becomes a single space when the profile is flagged as zero.
                    If SetupInfo.F4ChannelNumber <= 9 Then
                        'This shows the name of the profile at the appropriate tab for the CRF1
                        Temp = " "
                    End If
                End If

            Else
                If SetupInfo.F4ChannelNumber > 9 Then
                    Dim FirstRegister As Integer = F4Mbaxp.Register(0, 0)
                    ' The third register holds the current file number. Values 1 to 25 are shown,
                    ' so 7 gives "Current File: 7", while 0 or any value from 26 up gives "None".
                    Dim CurrentFile As Integer = F4Mbaxp.Register(0, 2)
                    If CurrentFile > 0 And CurrentFile < 26 Then
                        'This is the CRF File Reader button on Main screen "Enable Data Logging"
                        Temp = "Current File: " & F4Mbaxp.Register(0, 2).ToString
                    Else
                        Temp = "Current File: None"
                    End If

                End If
            End If

            ControlMain.ActiveProfileName = Temp

            ' The status reads Running as soon as the controller check passes, before it is known
            ' whether the header row was built.
            ControlMain.ProfileStatusValue1.Text = "Running"

            ' DataSource must be cleared first, because a bound DataGridView throws if its Rows
            ' are cleared directly.
            ViewData.DataViewerDGV.DataSource = Nothing     'reset datagridview for new fill with data
            ViewData.DataViewerDGV.Rows.Clear()     'reset datagridview for new fill with data
            ViewData.DataViewerDGV.Columns.Clear()     'reset datagridview for new fill with data

            ' The colours are set here, but the label text stays "OFF" until the header row
            ' succeeds.
            ControlMain.EnableLbl.ForeColor = Color.Green          'Dataloging is enabled, set text and lbl backcolor 
            ControlMain.EnableLbl.BackColor = Color.Transparent    'Dataloging enabled
            ' DataLogFile is read before CreateDataFile.Save runs, so the label shows the value
            ' held at this point.
            ViewData.FileLbl.Text = ControlMain.DataLogFile

            Call CreateDataFile.Save(DataLogSetup, ControlMain, SetupInfo, DataLogSettingsTemp)

            'Create Datalog Row Header
            '********************************

            If Build.HeaderRow(ControlMain, DataLogSettingsTemp, Alarm1, Limit, SetupInfo, DataLogSetup) = True Then

                ' The padded " ON " never equals "OFF", so a repeated call after a successful
                ' start skips the whole enable block.
                ControlMain.EnableLbl.Text = " ON "            'Dataloging is enabled, set text and lbl backcolor 
                ControlMain.EnableLbl.ForeColor = Color.Green          'Dataloging is enabled, set text and lbl backcolor 
                ControlMain.EnableLbl.BackColor = Color.Transparent     'Dataloging enabled

                ' The two picture boxes are swapped so that only the logging-on image shows.
                ControlMain.DataLogOffPxBx.Visible = False
                ControlMain.DataLogPxBx.Visible = True

                ControlMain.LastStep = False        '*****  set Laststep false when dataload enabled ***

                ' The interval in milliseconds depends on the unit. For example, 10 seconds gives
                ' 10000 and 2 minutes gives 120000. Any other unit value is treated as hours, so
                ' 1.5 gives 5400000.
                Dim LogInterval As Double = DataLogSettingsTemp.LogIntervalValue
                If DataLogSettingsTemp.UnitsCmboBx = 0 Then      'if sec
                    ' A value of 4 seconds or less leaves the timer's existing interval unchanged
                    ' rather than setting a shorter one.
                    If LogInterval > 4 Then      'set to 4 minimun because shorter times just clutter memory
                        ControlMain.DataTimer.Interval = LogInterval * 1000
                    End If
                ElseIf DataLogSettingsTemp.UnitsCmboBx = 1 Then       'if minutes
                    ControlMain.DataTimer.Interval = LogInterval * 1000 * 60
                Else
                    ControlMain.DataTimer.Interval = LogInterval * 1000 * 60 * 60
                End If

            End If

            ' This check runs whether or not HeaderRow succeeded, so the timer can start with its
            ' previous interval while the label still reads "OFF".
            If ControlMain.DataRow.Length > 2 Then                  'Set to data file name when datavalues set
                ControlMain.DataTimer.Enabled = True
            Else
                ' Nothing set above is undone here: the status text, label colours and data file
                ' all remain.
                MessageBox.Show("Error with Data!  Data Logging not enabled")
            End If
        End If

    End Sub

End Class
