' Handles the Setup form's exit button. It first warns when both control loops tied to the profile
' block are set to NO. When setup data is present, it saves the settings and either registers a
' new controller or stores the edited values, then closes the form. A new controller is set up
' only when GetProfileValues.StartPolling returns True. In that case its settings go to
' SettingsF4T<number>.XML under the common application data folder, its grid rows and a new main
' tab are filled in, its COM port array is copied into the matching MainStartup.ComPortArrayN, and
' the shared menu file is saved; a failed poll instead removes the grid row and array entry made
' for it. SetupInfoTemp is the shared state passed to every helper, and it can be replaced by
' another controller's settings read from disk before the closing calls use it.
Imports Profile.Utility.MainStartup
Imports System.IO
Imports System.Net
Imports MQTTnet
Imports MQTTnet.Client
Imports Profile.Utility.Variables
Imports Profile.Utility.AGA
Partial Public Class Setup
    Inherits System.Windows.Forms.Form


#Region " Exit out of Setup Control "
    ''' <summary>
    ''' The loop warning always comes first, saving and tab creation run only when SetupInfoTemp is
    ''' set, and the final Close depends on the loop labels and buttons. Errors caught by the inner
    ''' Try blocks are shown in a message box and the handler then goes on to the next step.
    ''' </summary>
    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click

        Dim NetSetupFile$ = ""
        Dim NewTableIndex As Short
        Dim FirstTimeFileFlag As Boolean
        ' The next line overwrites this value, so the index ends up one past the grid's row count:
        ' a grid of 3 rows gives 4. When SetupInfoTemp is set, the index is later replaced by the
        ' controller number.
        NewTableIndex = MainStartup.DataGridView1.RowCount
        NewTableIndex = MainStartup.DataGridView1.RowCount + 1
        FirstTimeFileFlag = False
        ' A new tab page is made on every click, but it only joins MainStartup.MainTab when the
        ' new controller's settings file saves successfully.
        Dim CreateTab As New TabPage
        ' NewMenu is passed to SaveSettings.SaveSetupValues in both the new-controller branch and
        ' the existing-controller branch.
        Dim NewMenu As New MenuMgr
        ' This folder sits under the machine-wide application data folder, and the same path is
        ' built again before the menu file is saved.
        Dim savePath As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        ' Any exception not handled by an inner Try ends the handler with a message, and Close is
        ' not reached.
        Try
            ' The loop warning is asked before anything is saved, so answering No keeps the form
            ' open with nothing registered.
            Dim result As DialogResult
            ' Visual Basic's And evaluates every operand. The prompt appears only when both loop
            ' labels carry the connection text and both loop buttons read NO.
            If SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") And LPBtn3.Text = "NO" And LPBtn4.Text = "NO" Then
                result = MessageBox.Show("Are you sure you want to exit with both Control Loops which are connected to the profile block and are set to NO? If you choose to exit you will not see any profile activity or be able to create profiles!!!", "Attention!",
    MessageBoxButtons.YesNo)
                If result <> DialogResult.Yes Then Exit Sub
            End If

            ' Without setup data nothing is saved, and the method goes straight to the closing
            ' checks below.
            If Not SetupInfoTemp Is Nothing Then
                ' The name was checked when the focus left its box. Mono validates the box again
                ' while the form closes, when the grid already holds this controller's own row.
                NameTxtBx.CausesValidation = False

                ' From here on NewTableIndex holds the controller number, which later sets the tab
                ' position. F4tNumber also picks the ComPortArray slot.
                NewTableIndex = SetupInfoTemp.F4tNumber
                MainStartup.FirstTimeFlag2 = 1
                ' SetupInfoTemp is held in SaveSetupInfo across SelectForm.Used and put back
                ' afterwards, so whatever that call leaves in SetupInfoTemp is replaced by the
                ' value held before it.
                SaveSetupInfo = SetupInfoTemp
                ' SelectForm.Used receives the controller number together with NetSetupFile and
                ' the form's setup objects.
                SelectForm.Used(SetupInfoTemp.F4tNumber, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, NetSetupFile, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
                SetupInfoTemp = SaveSetupInfo

                ' With exactly five setup tabs, the branch below polls the controller, creates its
                ' main tab and fills its grid rows. Any other tab count takes the Else branch,
                ' which only stores the edited values.
                If SetupTab.TabPages.Count = 5 Then

                    FirstTimeFlag = True
                    ' Writes back the number read before SelectForm.Used and clears the channel
                    ' number before SetupExit2 and SaveSettings use the object.
                    SetupInfoTemp.F4tNumber = NewTableIndex
                    SetupInfoTemp.F4ChannelNumber = 0
                    SetupExit2.Init(SetupInfoTemp, ControlMain, Me)
                    SetupExit2.SaveAdresses(SetupInfoTemp, ControlMain, Control, Alarm1, Alarm2, SetupGraph, Tune, DataLogSetup, SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)
                    SaveSettings.SaveSetupValues(SetupInfoTemp, ControlMain, NewMenu)
                    ' Every registration step below depends on this poll returning True.
                    ' FirstTimeFileFlag is passed in as False.
                    If GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, DataLogSetup, ProfileEditor, FirstTimeFileFlag) Then
                        ' The loop check boxes are copied after the poll succeeds, so their states
                        ' are part of the XML saved below.
                        SetupInfoTemp.LP1CkBx = LP1CkBx.Checked
                        SetupInfoTemp.LP2CkBx = LP2CkBx.Checked
                        SetupInfoTemp.LP3CkBx = LP3CkBx.Checked
                        SetupInfoTemp.LP4CkBx = LP4CkBx.Checked
                        ' SaveMenuPw.MenuItems runs before ReadAllParameters.StartPolling and
                        ' before the menus are displayed and saved below.
                        SaveMenuPw.MenuItems()
                        ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
                        SetupInfoTemp.TuneNode = TuneMenu
                        SetupInfoTemp.Alarms14Node = Alarm14Menu
                        SetupInfoTemp.Alarms58Node = Alarm58Menu

                        Display.DisplayAllMenus(SetupInfoTemp)
                        ' For controller number 3 the file name is SettingsF4T3.XML, placed in
                        ' savePath.
                        FileName1 = "SettingsF4T" & SetupInfoTemp.F4tNumber & ".XML"
                        Dim FilePath As String
                        Try
                            Try
                                'checks if directory/folder exists

                                If Not Directory.Exists(savePath) Then
                                    Directory.CreateDirectory(savePath)
                                    Dim dInfo As New System.IO.DirectoryInfo(savePath)
                                    ' Clears only the ReadOnly flag on the new folder and keeps
                                    ' its other attributes.
                                    dInfo.Attributes = dInfo.Attributes And (Not FileAttributes.ReadOnly)
                                End If
                            Catch ex As Exception
                                ' A folder creation failure is reported but does not stop the
                                ' handler. The save below still runs and reports its own error if
                                ' it fails.
                                MessageBox.Show(ReadException(ex) & "Directory Create Error 1")
                            End Try
                            FilePath = Path.Combine(savePath, FileName1)
                            Try
                                ' The grid, web grid and tab updates all wait for this save. When
                                ' SaveXML returns False they are skipped without any message.
                                If XmlFileHelper.SaveXML(FilePath, SetupInfoTemp, GetType(SetupInfo)) Then

                                    Try
                                        ' The name is taken from NameTxtBx first, so this row, the
                                        ' web grid and the new tab all get the text box name. If
                                        ' an assignment here throws, the ones after it are
                                        ' skipped.
                                        SetupInfoTemp.F4tName = NameTxtBx.Text
                                        ' F4TRowNumber is used as the row index in both
                                        ' DataGridView1 and WebGridView2, so one number addresses
                                        ' this controller's row in each grid.
                                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName.ToString
                                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress.ToString
                                    Catch ex As Exception
                                        MessageBox.Show(ReadException(ex) & " " & SetupInfoTemp.F4tName.ToString & " " & SetupInfoTemp.IPAddress.ToString)
                                    End Try
                                    Try
                                        ' The web grid update has its own Try, so a failure here
                                        ' does not stop the tab from being created.
                                        MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("ControllerName").Value = SetupInfoTemp.F4tName
                                    Catch ex As Exception
                                        MessageBox.Show(ReadException(ex) & "Web Grid Error")
                                    End Try
                                    Try

                                        ' Controller 2 with 5 main tabs is inserted at zero-based
                                        ' position 2. Controller 7 with 4 tabs, or any number at
                                        ' or past the tab count, is appended at the end.
                                        If NewTableIndex < MainStartup.MainTab.TabPages.Count Then
                                            MainStartup.MainTab.TabPages.Insert(NewTableIndex, CreateTab)
                                        Else
                                            MainStartup.MainTab.TabPages.Add(CreateTab)
                                        End If
                                    Catch ex As Exception
                                        MessageBox.Show(ReadException(ex) & " " & NewTableIndex.ToString & " " & MainStartup.MainTab.TabPages.Count.ToString)
                                    End Try

                                    Try

                                        ' ControlMain is placed on the new tab and made visible,
                                        ' which gives this controller's view its own page in
                                        ' MainTab.
                                        CreateTab.Text = SetupInfoTemp.F4tName
                                        CreateTab.Controls.Add(ControlMain)
                                        ControlMain.Visible = True
                                    Catch ex As Exception
                                        MessageBox.Show(ReadException(ex) & "New Tab Create Error")
                                    End Try
                                End If
                            Catch ex As Exception
                                MessageBox.Show(ReadException(ex) & " " & FilePath & " " & SetupInfoTemp.IPAddress & " " & NewTableIndex.ToString)
                            End Try
                            ' Holds fifty slots, indexes 0 to 49. Array.Copy takes the first 50
                            ' entries of SetupInfoTemp.ComPortArray and throws if that array holds
                            ' fewer; the Catch of the enclosing block then shows the exception
                            ' text.
                            Dim ComPortTempArray(49) As Integer
                            Array.Copy(SetupInfoTemp.ComPortArray, ComPortTempArray, ComPortTempArray.Length)
                            ' Controller numbers 1 to 50 each copy into their own MainStartup
                            ' array, with the destination's length as the count. Any other number
                            ' copies nothing.
                            Select Case SetupInfoTemp.F4tNumber

                                Case 1
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                                Case 2
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                                Case 3
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                                Case 4
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                                Case 5
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                                Case 6
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                                Case 7
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                                Case 8
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                                Case 9
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                                Case 10
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                                Case 11
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                                Case 12
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                                Case 13
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                                Case 14
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                                Case 15
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                                Case 16
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                                Case 17
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                                Case 18
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                                Case 19
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                                Case 20
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                                Case 21
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                                Case 22
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                                Case 23
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                                Case 24
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                                Case 25
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                                Case 26
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                                Case 27
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                                Case 28
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                                Case 29
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                                Case 30
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                                Case 31
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                                Case 32
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                                Case 33
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                                Case 34
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                                Case 35
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                                Case 36
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                                Case 37
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                                Case 38
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                                Case 39
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                                Case 40
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                                Case 41
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                                Case 42
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                                Case 43
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                                Case 44
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                                Case 45
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                                Case 46
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                                Case 47
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                                Case 48
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                                Case 49
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                                Case 50
                                    Array.Copy(ComPortTempArray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
                            End Select

                            Try
                                Dim FileName As String
                                ' One menu file is shared by all controllers, unlike the numbered
                                ' per-controller settings files.
                                FileName = "SettingsF4TM.XML"
                                Try
                                    'checks if directory/folder exists
                                    savePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                                    FilePath = Path.Combine(savePath, FileName)

                                    If Not Directory.Exists(savePath) Then
                                        Directory.CreateDirectory(savePath)
                                    End If
                                    ' When the menu file does not exist yet, the menus are built
                                    ' from this controller's settings before Menus is written for
                                    ' the first time.
                                    If Not File.Exists(FilePath) Then
                                        Display.DisplayAllMenus(SetupInfoTemp)
                                        SaveMenuPw.MenuItems()
                                    End If

                                    ' A False return only shows a message, and the rest of the
                                    ' handler continues.
                                    If Not XmlFileHelper.SaveXML(FilePath, Menus, GetType(MenuMgr)) Then
                                        MessageBox.Show("Save XML File Error")
                                    End If
                                Catch ex As Exception
                                    MessageBox.Show(ReadException(ex) & "Directory Create Error 3")
                                End Try

                                ' When the controller number differs from ComPortNumber, the
                                ' settings file numbered by ComPortNumber also receives the new
                                ' port array. For example, controller 3 with ComPortNumber 1 reads
                                ' SettingsF4T1.XML, copies the 50 entries into it and saves it
                                ' back.
                                If SetupInfoTemp.F4tNumber <> SetupInfoTemp.ComPortNumber Then

                                    ' From here SetupInfoTemp holds the settings read for
                                    ' ComPortNumber. That object, not the one just saved, is what
                                    ' the grid cleanup and the address, comms and profile calls
                                    ' below receive.
                                    SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML")
                                    Array.Copy(ComPortTempArray, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)
                                    NetSetupFile = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
                                    FilePath = Path.Combine(savePath, NetSetupFile)
                                    ' The result of this SaveXML is not checked, so a failed write
                                    ' here shows no message.
                                    XmlFileHelper.SaveXML(FilePath, SetupInfoTemp, GetType(SetupInfo))
                                End If

                            Catch ex As Exception
                                MessageBox.Show(ReadException(ex) & "Read File Error")
                            End Try

                        Catch ex As Exception
                            MessageBox.Show(ReadException(ex))
                        End Try

                        ' These menu items are shown after any successful poll, even if some of
                        ' the saves above reported errors.
                        MainStartup.LoginMenuItem1.Visible = True
                        MainStartup.LogoutMenuItem.Visible = True

                    Else
                        ' The message appends the port's last error, then both diagnostic codes
                        ' and the controller number run together with no separator.
                        MessageBox.Show("F4T Communication Error, it will not be activated. Please give it another try! Com Error Code: " & ComPort.GetLastError.ToString & " Diagnostic Code: " & ControlMain.DiagnosticCode.ToString & ControlMain.DiagnosticCode2.ToString & SetupInfoTemp.F4tNumber.ToString)

                        Try
                            ' Removes the grid's last row. If the grid is already empty, the error
                            ' is ignored.
                            MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                        Catch
                        End Try
                        ' NewTableIndex - 1 is passed as the index, so controller 1 gives 0.
                        RemoveArray.Item(SetupInfoTemp, NewTableIndex - 1, SetupInfoTemp.ComPortArray)

                        ' When only one row is left and its NetworkAddress cell matches the empty
                        ' literal, login is disabled, the refresh button is hidden and a new row
                        ' is added.
                        If MainStartup.DataGridView1.Rows.Count = 1 Then
                            If MainStartup.DataGridView1.Rows(0).Cells("NetworkAddress").Value = "" Then
                                MainStartup.LoginMenuItem1.Enabled = False
                                MainStartup.RefreshBtn.Visible = False
                                MainStartup.DataGridView1.Rows.Add()
                            End If

                        End If
                    End If

                Else
                    ' This path for an existing controller does no polling, tab creation or file
                    ' writes within this method.
                    SaveSettings.SaveSetupValues(SetupInfoTemp, ControlMain, NewMenu)

                    SetupInfoTemp.Unit1 = PV1UnitsTxBx.Text
                    SetupInfoTemp.Unit2 = PV2UnitsTxBx.Text
                    NewTableIndex = MainStartup.DataGridView1.RowCount + 1

                End If
                Try
                    ' Index of the last grid row. With one row the index is 0 and that row is
                    ' kept, so this cleanup never empties the grid. With no rows, Rows(-1) throws
                    ' and the empty Catch ignores the error.
                    Dim index As Integer = MainStartup.DataGridView1.Rows.Count - 1

                    If index <> 0 Then
                        ' A trailing row whose F4tName cell matches the empty literal is dropped,
                        ' whichever branch ran above.
                        If MainStartup.DataGridView1.Rows(index).Cells("F4tName").Value = "" Then
                            MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                        End If
                    End If
                Catch
                End Try

                ' Edit mode is switched off and the scan timer stopped before the address, comms
                ' and profile-name calls run.
                MonitorEdit = False
                FirstTimeFileFlag = False

                F4TScanTimer.Enabled = False
                SetupEditExit.SaveAdresses(SetupInfoTemp, ControlMain, Control, Alarm1, Alarm2, SetupGraph, Tune, DataLogSetup, SoftAlarms, ComPort, ProfileEditor, Profile1, Variables)
                DisableComs.Address(ComPort, ControlMain, SetupInfoTemp)
                ReadF4Profile.F4TNames(ControlMain, ComPort, SetupInfoTemp, Profile1, ProfileEditor)
                ChangeMain.Address(ComPort, ControlMain, SetupInfoTemp, 0)

                ' The file dialogs are disposed after Close is called. The block below can call
                ' Close and dispose them again.
                Close()
                SaveFD.Dispose()
                OpenFD.Dispose()
            End If


            ' This check runs in every case that got past the warning, including after the saving
            ' branch. If both loops are connected, the form closes when the prompt was answered
            ' Yes or either loop button reads YES. For example, buttons reading YES and NO skip
            ' the prompt, so result stays None, and the form closes through the YES test. If
            ' either label lacks the connection text, the form closes.
            If SPLbl3.Text.Contains("Control Loop is connected" & vbCrLf & "to SP1") And SPLbl4.Text.Contains("Control Loop is connected" & vbCrLf & "to SP2") Then
                If result = DialogResult.Yes Or (LPBtn3.Text = "YES") Or (LPBtn4.Text = "YES") Then
                    Close()
                    SaveFD.Dispose()
                    OpenFD.Dispose()

                End If

            Else
                Close()
                SaveFD.Dispose()
                OpenFD.Dispose()

            End If
        Catch ex As Exception
            MessageBox.Show(ReadException(ex))
        End Try


    End Sub

#End Region

End Class
