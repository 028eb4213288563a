' Saves the controller setup being edited in this form when its exit button is clicked, then
' closes the form. The handler passes SetupInfoTemp to SelectForm.Used. When AlarmTab holds four
' pages, it initialises and saves the setup values and starts polling. Only after a successful
' poll does it write SettingsF4T<n>.XML and SettingsF4TM.XML under the common application data
' folder, update MainStartup's grids and host ControlMain in a new main tab. It also spreads the
' record's ComPortArray into the MainStartup array picked by F4tNumber, and into the settings file
' of ComPortNumber when that differs; a failed poll rolls back the main grid's last row instead.
Imports System.IO

Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and replaces the form-level SetupInfoTemp and writes into MainStartup's grids, tabs,
    ''' menus and ComPortArray fields. Most sub-steps sit in their own Try, so a failed step shows a
    ''' message box and the steps after it still run.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Dim SettingsFileName As String = ""
        Dim F4TNumber5 As Short = MainStartup.DataGridView1.RowCount
        ' Starts as one past the grid row count (3 rows gives 4), but becomes
        ' SetupInfoTemp.F4tNumber once a record exists. It later picks the index of the new main
        ' tab and, minus one, is handed to RemoveArray.Item.
        Dim F4TNumber6 As Short = MainStartup.DataGridView1.RowCount + 1
        Dim SendEnable As Boolean = False
        Dim tabsetup2 As New TabPage
        Dim SetupMenu As New MenuMgr
        ' Both settings files go into this folder under the all-users application data path.
        Dim SetupPath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

        ' Anything not caught inside ends in the outer Catch, which shows its message, and Close
        ' is skipped, so the form stays open.
        Try
            If Not SetupInfoTemp Is Nothing Then
                F4TNumber6 = SetupInfoTemp.F4tNumber

                MainStartup.FirstTimeFlag2 = 1
                ' Keeps the record reference so SetupInfoTemp can be set back to it right after
                ' SelectForm.Used, which takes SetupInfoTemp among its many arguments.
                SaveSetupInfo = SetupInfoTemp
                SelectForm.Used(SetupInfoTemp.F4tNumber, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SettingsFileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                SetupInfoTemp = SaveSetupInfo
                ' The full init, poll and file path runs only when AlarmTab has exactly four
                ' pages. With any other count only MCT4SaveSetupValues runs and nothing is written
                ' to disk by this handler.
                If AlarmTab.TabPages.Count = 4 Then
                    MainStartup.FirstTimeFlag = True
                    ' F4TNumber6 was read from the record before SelectForm.Used ran, so this puts
                    ' back the number the record had on entry; the channel number is always set to
                    ' 20 here.
                    SetupInfoTemp.F4tNumber = F4TNumber6
                    SetupInfoTemp.F4ChannelNumber = 20

                    'Moved to trap the error
                    SetupExit2.MC4TInit(SetupInfoTemp, ControlMain, Me, Control, DataLogSetup, DataLogSettingsTemp)
                    SaveSettings.MCT4SaveSetupValues(SetupInfoTemp, ControlMain, SetupMenu)

                    ' Everything that follows depends on this result. True writes the files,
                    ' updates the grids and adds the tab, while False shows the error codes and
                    ' undoes the grid row.
                    If GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, DataLogSetup, ProfileEditor, SendEnable) Then 'False is there to stop writing when starting polling.
                        SaveMenuPw.MenuItems()
                        SetupInfoTemp.TuneNode = TuneMenu
                        SetupInfoTemp.Alarms14Node = Alarm14Menu
                        SetupInfoTemp.Alarms58Node = Alarm58Menu
                        Display.DisplayAllMenus(SetupInfoTemp)
                        'Menu Stuff
                        FileName1 = "SettingsF4T" & SetupInfoTemp.F4tNumber & ".XML"

                        Try
                            Dim SettingsPath As String = SetupPath
                            Try
                                ' The folder is created and its read-only flag cleared only when
                                ' it is missing. A failure here only shows a message, and the save
                                ' below is still attempted.
                                If Not Directory.Exists(SettingsPath) Then

                                    System.IO.Directory.CreateDirectory(SettingsPath)
                                    Dim di As DirectoryInfo = New DirectoryInfo(SettingsPath)
                                    di.Attributes = di.Attributes And Not FileAttributes.ReadOnly
                                End If
                            Catch e2 As Exception
                                MessageBox.Show(ReadException(e2) & "Directory Create Error 1")

                            End Try


                            Dim SettingsFile As String = Path.Combine(SettingsPath, FileName1)
                            Try
                                ' The grid updates and the new tab happen only when SaveXML
                                ' returns True; a False return skips them without any message.
                                If XmlFileHelper.SaveXML(SettingsFile, SetupInfoTemp, GetType(SetupInfo)) Then
                                    Try
                                        ' Grid row F4TRowNumber gets the record's name before
                                        ' NameTxtBx.Text is copied into the record. The web grid
                                        ' and the tab caption below get the textbox text instead.
                                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName.ToString
                                        MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress.ToString
                                        SetupInfoTemp.F4tName = NameTxtBx.Text
                                    Catch e2 As Exception
                                        MessageBox.Show(ReadException(e2) & " " & SetupInfoTemp.F4tName.ToString & " " & SetupInfoTemp.IPAddress.ToString)
                                    End Try

                                    'Main F4T Web Config grid to update the name
                                    Try
                                        MainStartup.WebGridView2.Rows(SetupInfoTemp.F4TRowNumber).Cells("ControllerName").Value = SetupInfoTemp.F4tName
                                    Catch er As Exception
                                        MessageBox.Show(ReadException(er) & "Web Grid Error")
                                    End Try
                                    Try
                                        ' Places the new tab at the controller's number when that
                                        ' index exists, otherwise at the end. With 3 tabs, number
                                        ' 2 inserts at index 2 and number 5 appends.
                                        If F4TNumber6 < MainStartup.MainTab.TabPages.Count Then
                                            MainStartup.MainTab.TabPages.Insert(F4TNumber6, tabsetup2)
                                        Else
                                            MainStartup.MainTab.TabPages.Add(tabsetup2)
                                        End If
                                    Catch e5 As Exception
                                        MessageBox.Show(ReadException(e5) & " " & F4TNumber6.ToString & " " & MainStartup.MainTab.TabPages.Count.ToString)
                                    End Try

                                    Try
                                        tabsetup2.Text = SetupInfoTemp.F4tName
                                        ' ControlMain is moved into the new tab and shown there,
                                        ' so the tab must exist before this step.
                                        tabsetup2.Controls.Add(ControlMain)
                                        ControlMain.Visible = True
                                    Catch e6 As Exception
                                        MessageBox.Show(ReadException(e6) & "New Tab Create Error")
                                    End Try

                                End If
                            Catch e4 As Exception
                                MessageBox.Show(ReadException(e4) & " " & SettingsFile & " " & SetupInfoTemp.IPAddress & " " & F4TNumber6.ToString)
                            End Try

                            ' Fifty slots, indices 0 to 49. Array.Copy throws if ComPortArray
                            ' holds fewer than 50. That exception lands in the enclosing catch,
                            ' which also skips the menu file and the ComPort file steps below.
                            Dim arrayTemp = New Integer(49) {}

                            Array.Copy(SetupInfoTemp.ComPortArray, arrayTemp, arrayTemp.Length)

                            ' F4tNumber 1 to 50 selects MainStartup.ComPortArray<n>, and any other
                            ' number matches no case and copies nothing. The copy length is the
                            ' destination's length, so that array can take at most the 50 values
                            ' held here.
                            Select Case SetupInfoTemp.F4tNumber
                                Case 1
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                                Case 2
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                                Case 3
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                                Case 4
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                                Case 5
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                                Case 6
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                                Case 7
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                                Case 8
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                                Case 9
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                                Case 10
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                                Case 11
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                                Case 12
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                                Case 13
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                                Case 14
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                                Case 15
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                                Case 16
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                                Case 17
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                                Case 18
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                                Case 19
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                                Case 20
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                                Case 21
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                                Case 22
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                                Case 23
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                                Case 24
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                                Case 25
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                                Case 26
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                                Case 27
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                                Case 28
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                                Case 29
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                                Case 30
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                                Case 31
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                                Case 32
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                                Case 33
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                                Case 34
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                                Case 35
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                                Case 36
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                                Case 37
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                                Case 38
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                                Case 39
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                                Case 40
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                                Case 41
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                                Case 42
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                                Case 43
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                                Case 44
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                                Case 45
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                                Case 46
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                                Case 47
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                                Case 48
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                                Case 49
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                                Case 50
                                    Array.Copy(arrayTemp, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)


                            End Select


                            Try
                                Dim sMs As String = "SettingsF4TM.XML"
                                Try
                                    SetupPath = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                                    SettingsFile = Path.Combine(SetupPath, sMs)

                                    If Not Directory.Exists(SetupPath) Then
                                        System.IO.Directory.CreateDirectory(SetupPath)
                                    End If
                                    ' When the menu file does not exist yet, the menus are
                                    ' displayed and MenuItems runs before the save. On later saves
                                    ' MainStartup.Menus is written as it stands.
                                    If Not File.Exists(SettingsFile) Then
                                        Display.DisplayAllMenus(SetupInfoTemp) '8-30-21 Need to add to create menus on first go round
                                        SaveMenuPw.MenuItems()
                                    End If
                                    ' A False result only shows a message; the ComPort step below
                                    ' still runs.
                                    If Not XmlFileHelper.SaveXML(SettingsFile, MainStartup.Menus, GetType(MenuMgr)) Then
                                        MessageBox.Show("Save XML File Error")
                                    End If
                                Catch e35 As Exception
                                    MessageBox.Show(ReadException(e35) & "Directory Create Error 3")
                                End Try

                                'Save the ComPort config into the REAL config file
                                If SetupInfoTemp.F4tNumber <> SetupInfoTemp.ComPortNumber Then
                                    ' ReadFile replaces SetupInfoTemp with the record for
                                    ' ComPortNumber. From here on the form holds that record, not
                                    ' the one just edited. E.g. F4tNumber 4 with ComPortNumber 2
                                    ' loads SettingsF4T2.XML, gives it this controller's port
                                    ' array and saves it back.
                                    SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML")
                                    Array.Copy(arrayTemp, SetupInfoTemp.ComPortArray, SetupInfoTemp.ComPortArray.Length)

                                    SettingsFileName = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
                                    ' SettingsPath holds the same folder as SetupPath, so both
                                    ' files land side by side.
                                    SettingsFile = Path.Combine(SettingsPath, SettingsFileName)
                                    If Not XmlFileHelper.SaveXML(SettingsFile, SetupInfoTemp, GetType(SetupInfo)) Then
                                        MessageBox.Show("Save XML File Error " & SettingsFile)
                                    End If

                                End If
                            Catch e36 As Exception
                                MessageBox.Show(ReadException(e36) & "Read File Error")
                            End Try

                        Catch ex As Exception
                            MessageBox.Show(ReadException(ex))
                        End Try
                        MainStartup.LoginMenuItem1.Visible = True
                        MainStartup.LogoutMenuItem.Visible = True
                        ' Shown whenever polling succeeded, even if a file save failed, because
                        ' the inner catches only show their own messages. DefaultDesktopOnly puts
                        ' the box on the active desktop.
                        MessageBox.Show("Setup Saved", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
                    Else
                        MessageBox.Show("F4T Communication Error, it will not be activated. Please give it another try! Com Error Code: " & ComPort.GetLastError.ToString & " Diagnostic Code: " & ControlMain.DiagnosticCode.ToString + ControlMain.DiagnosticCode2.ToString + SetupInfoTemp.F4tNumber.ToString)
                        Try
                            ' Drops the grid's last row. Any exception here, such as from an empty
                            ' grid, is ignored so the rollback goes on.
                            MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                        Catch

                        End Try

                        ' Passes the controller number minus one, e.g. number 4 gives 3, together
                        ' with the record's port array.
                        Call RemoveArray.Item(SetupInfoTemp, F4TNumber6 - 1, SetupInfoTemp.ComPortArray)

                        ' When only one row is left and its NetworkAddress is empty, login is
                        ' disabled, the refresh button is hidden and one more row is added to the
                        ' grid.
                        If MainStartup.DataGridView1.Rows.Count = 1 AndAlso MainStartup.DataGridView1.Rows(0).Cells("NetworkAddress").Value = "" Then
                            MainStartup.LoginMenuItem1.Enabled = False
                            MainStartup.RefreshBtn.Visible = False
                            MainStartup.DataGridView1.Rows.Add()
                        End If
                    End If
                Else
                    SaveSettings.MCT4SaveSetupValues(SetupInfoTemp, ControlMain, SetupMenu)
                    F4TNumber6 = MainStartup.DataGridView1.RowCount + 1

                End If

                Try
                    ' Removes a trailing row whose F4tName is empty, but never when it is the only
                    ' row. With 3 rows, i is 2 and row 2 is removed if its name is ""; with 1 row,
                    ' i is 0 and the row stays.
                    Dim i As Integer = MainStartup.DataGridView1.Rows.Count - 1
                    If i <> 0 Then
                        If MainStartup.DataGridView1.Rows(i).Cells("F4tName").Value = "" Then
                            MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                        End If
                    End If
                Catch

                End Try
                ' Runs on every path that had a record, whether polling succeeded or not, before
                ' the form closes.
                MainStartup.MonitorEdit = False
                SendEnable = False

                Me.Close()
            End If
            ' Also reached when SetupInfoTemp is Nothing; then nothing is saved and the form just
            ' closes.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ReadException(ex))

        End Try


    End Sub

    ''' <summary>
    ''' Builds one message from the whole InnerException chain by recursion, putting a dashed line
    ''' between levels. Outer "A" with inner "B" gives "A", a line break, "---------", a line break
    ''' and "B". Callers append their own tag directly after the result.
    ''' </summary>
    Function ReadException(ByVal ex As Exception) As String
        Dim Message1 As String = ex.Message
        If ex.InnerException IsNot Nothing Then
            Message1 += vbCrLf & "---------" & vbCrLf & ReadException(ex.InnerException)
        End If
        Return Message1
    End Function
End Class
