' Registers a D4T controller when the dialog's exit button is clicked. It fills SetupInfoTemp and
' ComPort from the dialog and the MainStartup grid, then asks GetProfileValues.D4TReadMonitor to
' reach the device. On success it writes the setup and menu XML files under the common application
' data folder, copies the port array into the MainStartup slot for this controller, and adds a
' "Monitor Graph" tab. On failure it removes the last grid row and hides the monitor menu item.
' ReadException flattens nested exception messages for the message boxes, and the UnitsTxBx
' handlers put a degree sign before a bare F or C.
Imports System.Data.OleDb
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports System.Xml.Serialization
Imports MBAXPLib
Imports System.Security.Cryptography
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Exceptions
Imports MQTTnet.Formatter
Imports MQTTnet.Protocol


Partial Public Class D4TSetup
    Inherits Form

    ''' <summary>
    ''' Step order matters here: row number and IP go into ComPort, SetupInfoTemp and TempMenus
    ''' before D4TReadMonitor runs, and both XML saves plus the tab come only after it returns True.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Dim UnitDataLogSetup As DataLogSetup
        Dim SettingsFile As String = "SettingsF4T4.XML"
        Dim SettingsFileM = "SettingsF4TM.XML"
        Dim RowCount1 As Short = MainStartup.DataGridView1.RowCount


        Dim ReportSettings As ReportMgr
        Dim MonitorGraph As Boolean
        Dim rows As Short
        Dim FolderPath As String
        Dim TempMenus As MenuMgr
        ' Both XML files go under CommonApplicationData\ProcessView\Settings, which is shared by
        ' all users on the machine.
        FolderPath = IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
        TempMenus = MainStartup.Menus
        ControllerExists = False
        ' The row number counts existing grid rows, plus one when the first row's first cell is
        ' not NoString; for example, 2 rows with a filled first cell give 3.
        rows = MainStartup.DataGridView1.RowCount
        If MainStartup.DataGridView1.Rows.Item(0).Cells(0).Value <> NoString Then rows = rows + 1
        ' SelectForm.Used receives this row number as text along with the shared setup objects.
        SelectForm.Used(rows.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SettingsFile, Tune, UnitDataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        GlobalVariables.IPaddr = IPLabel.Text
        IPLabel.Text = GlobalVariables.IPaddr
        SetupInfoTemp.IPAddress = IPLabel.Text
        ' The default address is applied after SetupInfoTemp.IPAddress has been copied, so only
        ' ComPort and the menus see it.
        If IPLabel.Text = "" Then IPLabel.Text = "192.168.0.222"
        Dim ipOctets() As String = IPLabel.Text.Split(".")
        Try

            ComPort.IPAddr1 = Integer.Parse(ipOctets(0)) '192  
            ComPort.IPAddr2 = Integer.Parse(ipOctets(1)) ' 168 
            ComPort.IPAddr3 = Integer.Parse(ipOctets(2)) '0  
            ComPort.IPAddr4 = Integer.Parse(ipOctets(3)) '222  
            ComPort.ConnectTimeout = 5000
            ComPort.Connection = CType(0, enumConnection)
        Catch
            MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
        End Try


        ' All port fields take the row number, while F4TRowNumber is its zero-based grid index;
        ' with rows = 3 that gives row index 2 and controller number 3.
        SetupInfoTemp.NetworkAddr = 1
        SetupInfoTemp.ComPort = rows
        SetupInfoTemp.ComPortNumber = rows
        SetupInfoTemp.ComPortArray(0) = rows
        SetupInfoTemp.F4TRowNumber = rows - 1
        SetupInfoTemp.F4tNumber = rows

        ' The channel count is fixed at 8 for every D4T set up here.
        SetupInfoTemp.F4ChannelNumber = 8


        ControllerExists = False
        ' Any name typed in the box is replaced by the default, for example "D4T Name 3".
        NameTxtBx.Text = "D4T Name " & rows.ToString
        SetupInfoTemp.F4tName = NameTxtBx.Text

        SetupInfoTemp.NetworkAddr = 1
        SetupInfoTemp.F4TRowNumber = rows - 1
        SetupInfoTemp.F4tNumber = rows
        ControllerExists = False
        ' A failed directory create only shows a message; the later save still runs and reports
        ' its own error.
        Try
            If Not (System.IO.Directory.Exists(FolderPath)) Then
                Directory.CreateDirectory(FolderPath)
            End If
        Catch w As Exception
            MessageBox.Show(ReadException(w) & "Directory Create Error 1")
        End Try
        Dim SaveFile As String = IO.Path.Combine(FolderPath, SettingsFile)
        SetupInfoTemp.F4tName = NameTxtBx.Text
        ' The setup is stamped with the running version so the saved file records which version
        ' wrote it.
        SetupInfoTemp.SaveFlag = GlobalVariables.Version

        ' The row number is recomputed as RowCount + 1 without the first-cell check; from here on
        ' it is the tab insert position and appears in the save error text.
        rows = MainStartup.DataGridView1.RowCount + 1
        TempMenus.MonitorDevice = 3
        TempMenus.MonitorIPAddress = IPLabel.Text
        TempMenus.MonitorTabName = "Monitor Graph"
        TempMenus.MonitorNetworkAddr = 1
        ' SelectedIndex is -1 when no scale is chosen, and that value is stored as it is.
        TempMenus.InputScale = InputScaleCmBx.SelectedIndex
        MonitorAddress.D4TSaveValues(TempMenus)
        MainStartup.Menus = TempMenus

        ' Everything up to the Else runs only when the device answers; otherwise nothing is
        ' written to disk.
        If GetProfileValues.D4TReadMonitor(ComPort, TempMenus, ControlMain, SetupInfoTemp) Then
            Try
                ' The controller name is written to WebGridView2 only after the setup file saves,
                ' using the zero-based F4TRowNumber as the row index.
                If XmlFileHelper.SaveXML(SaveFile, SetupInfoTemp, GetType(SetupInfo)) = True Then
                    Try
                        MainStartup.WebGridView2.Rows.Item(SetupInfoTemp.F4TRowNumber).Cells("ControllerName").Value = SetupInfoTemp.F4tName
                    Catch w As Exception
                        MessageBox.Show(ReadException(w) & "Web Grid Error")
                    End Try
                    MessageBox.Show("Setup Saved")
                End If
            Catch w As Exception
                ' File path, IP and row number are added so a failed save can be traced to its
                ' target.
                MessageBox.Show(ReadException(w) & " " & SaveFile & " " & SetupInfoTemp.IPAddress & " " & (rows).ToString)
            End Try

            FolderPath = IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' From here SaveFile points at the menu file (SettingsF4TM.XML), not the setup file.
            SaveFile = IO.Path.Combine(FolderPath, SettingsFileM)
            MonitorAddress.D4TSaveValues(TempMenus)
            SaveD4T.Memory(TempMenus)
            ' The monitor values menu item is turned on only on the success path; the failure
            ' branch hides it again.
            MainStartup.Monitor1.MonitorValuesMenuItem.Enabled = True
            MainStartup.Monitor1.MonitorValuesMenuItem.Visible = True
            MainStartup.Menus = TempMenus
            SaveMenuPw.MenuItems()
            ' SetupArray has 50 elements (0 to 49), so ComPortArray must hold at least 50 entries
            ' or Array.Copy throws, and no handler here catches it.
            Dim SetupArray(49) As Integer

            Array.Copy(SetupInfoTemp.ComPortArray, SetupArray, SetupArray.Length)

            ' F4tNumber 1 to 50 selects the matching MainStartup.ComPortArrayN; for example, 3
            ' fills ComPortArray3. The copy length is the destination's length, so each target
            ' must have 50 or fewer elements. Any other number copies nothing.
            Select Case SetupInfoTemp.F4tNumber
                Case 1
                    Array.Copy(SetupArray, MainStartup.ComPortArray1, MainStartup.ComPortArray1.Length)
                Case 2
                    Array.Copy(SetupArray, MainStartup.ComPortArray2, MainStartup.ComPortArray2.Length)
                Case 3
                    Array.Copy(SetupArray, MainStartup.ComPortArray3, MainStartup.ComPortArray3.Length)
                Case 4
                    Array.Copy(SetupArray, MainStartup.ComPortArray4, MainStartup.ComPortArray4.Length)
                Case 5
                    Array.Copy(SetupArray, MainStartup.ComPortArray5, MainStartup.ComPortArray5.Length)
                Case 6
                    Array.Copy(SetupArray, MainStartup.ComPortArray6, MainStartup.ComPortArray6.Length)
                Case 7
                    Array.Copy(SetupArray, MainStartup.ComPortArray7, MainStartup.ComPortArray7.Length)
                Case 8
                    Array.Copy(SetupArray, MainStartup.ComPortArray8, MainStartup.ComPortArray8.Length)
                Case 9
                    Array.Copy(SetupArray, MainStartup.ComPortArray9, MainStartup.ComPortArray9.Length)
                Case 10
                    Array.Copy(SetupArray, MainStartup.ComPortArray10, MainStartup.ComPortArray10.Length)
                Case 11
                    Array.Copy(SetupArray, MainStartup.ComPortArray11, MainStartup.ComPortArray11.Length)
                Case 12
                    Array.Copy(SetupArray, MainStartup.ComPortArray12, MainStartup.ComPortArray12.Length)
                Case 13
                    Array.Copy(SetupArray, MainStartup.ComPortArray13, MainStartup.ComPortArray13.Length)
                Case 14
                    Array.Copy(SetupArray, MainStartup.ComPortArray14, MainStartup.ComPortArray14.Length)
                Case 15
                    Array.Copy(SetupArray, MainStartup.ComPortArray15, MainStartup.ComPortArray15.Length)
                Case 16
                    Array.Copy(SetupArray, MainStartup.ComPortArray16, MainStartup.ComPortArray16.Length)
                Case 17
                    Array.Copy(SetupArray, MainStartup.ComPortArray17, MainStartup.ComPortArray17.Length)
                Case 18
                    Array.Copy(SetupArray, MainStartup.ComPortArray18, MainStartup.ComPortArray18.Length)
                Case 19
                    Array.Copy(SetupArray, MainStartup.ComPortArray19, MainStartup.ComPortArray19.Length)
                Case 20
                    Array.Copy(SetupArray, MainStartup.ComPortArray20, MainStartup.ComPortArray20.Length)
                Case 21
                    Array.Copy(SetupArray, MainStartup.ComPortArray21, MainStartup.ComPortArray21.Length)
                Case 22
                    Array.Copy(SetupArray, MainStartup.ComPortArray22, MainStartup.ComPortArray22.Length)
                Case 23
                    Array.Copy(SetupArray, MainStartup.ComPortArray23, MainStartup.ComPortArray23.Length)
                Case 24
                    Array.Copy(SetupArray, MainStartup.ComPortArray24, MainStartup.ComPortArray24.Length)
                Case 25
                    Array.Copy(SetupArray, MainStartup.ComPortArray25, MainStartup.ComPortArray25.Length)
                Case 26
                    Array.Copy(SetupArray, MainStartup.ComPortArray26, MainStartup.ComPortArray26.Length)
                Case 27
                    Array.Copy(SetupArray, MainStartup.ComPortArray27, MainStartup.ComPortArray27.Length)
                Case 28
                    Array.Copy(SetupArray, MainStartup.ComPortArray28, MainStartup.ComPortArray28.Length)
                Case 29
                    Array.Copy(SetupArray, MainStartup.ComPortArray29, MainStartup.ComPortArray29.Length)
                Case 30
                    Array.Copy(SetupArray, MainStartup.ComPortArray30, MainStartup.ComPortArray30.Length)
                Case 31
                    Array.Copy(SetupArray, MainStartup.ComPortArray31, MainStartup.ComPortArray31.Length)
                Case 32
                    Array.Copy(SetupArray, MainStartup.ComPortArray32, MainStartup.ComPortArray32.Length)
                Case 33
                    Array.Copy(SetupArray, MainStartup.ComPortArray33, MainStartup.ComPortArray33.Length)
                Case 34
                    Array.Copy(SetupArray, MainStartup.ComPortArray34, MainStartup.ComPortArray34.Length)
                Case 35
                    Array.Copy(SetupArray, MainStartup.ComPortArray35, MainStartup.ComPortArray35.Length)
                Case 36
                    Array.Copy(SetupArray, MainStartup.ComPortArray36, MainStartup.ComPortArray36.Length)
                Case 37
                    Array.Copy(SetupArray, MainStartup.ComPortArray37, MainStartup.ComPortArray37.Length)
                Case 38
                    Array.Copy(SetupArray, MainStartup.ComPortArray38, MainStartup.ComPortArray38.Length)
                Case 39
                    Array.Copy(SetupArray, MainStartup.ComPortArray39, MainStartup.ComPortArray39.Length)
                Case 40
                    Array.Copy(SetupArray, MainStartup.ComPortArray40, MainStartup.ComPortArray40.Length)
                Case 41
                    Array.Copy(SetupArray, MainStartup.ComPortArray41, MainStartup.ComPortArray41.Length)
                Case 42
                    Array.Copy(SetupArray, MainStartup.ComPortArray42, MainStartup.ComPortArray42.Length)
                Case 43
                    Array.Copy(SetupArray, MainStartup.ComPortArray43, MainStartup.ComPortArray43.Length)
                Case 44
                    Array.Copy(SetupArray, MainStartup.ComPortArray44, MainStartup.ComPortArray44.Length)
                Case 45
                    Array.Copy(SetupArray, MainStartup.ComPortArray45, MainStartup.ComPortArray45.Length)
                Case 46
                    Array.Copy(SetupArray, MainStartup.ComPortArray46, MainStartup.ComPortArray46.Length)
                Case 47
                    Array.Copy(SetupArray, MainStartup.ComPortArray47, MainStartup.ComPortArray47.Length)
                Case 48
                    Array.Copy(SetupArray, MainStartup.ComPortArray48, MainStartup.ComPortArray48.Length)
                Case 49
                    Array.Copy(SetupArray, MainStartup.ComPortArray49, MainStartup.ComPortArray49.Length)
                Case 50
                    Array.Copy(SetupArray, MainStartup.ComPortArray50, MainStartup.ComPortArray50.Length)
            End Select

            MonitorAddress.D4TSaveValues(TempMenus)
            ' Menus are redisplayed after the port array is stored so the display reflects this
            ' controller.
            Display.DisplayAllMenus(SetupInfoTemp)


            ' The tab is added only if the menu file saves. With 4 tabs and rows = 3 it is
            ' inserted at index 3; with rows = 5 it is appended.
            If XmlFileHelper.SaveXML(SaveFile, MainStartup.Menus, GetType(MenuMgr)) = True Then
                If rows < MainStartup.MainTab.TabPages.Count Then
                    MainStartup.MainTab.TabPages.Insert(rows, NewTab)
                Else
                    MainStartup.MainTab.TabPages.Add(NewTab)
                End If
                Try

                    NewTab.Text = "Monitor Graph"
                    ' Adding Monitor1 to the new tab's Controls moves it off any previous parent,
                    ' since a WinForms control has only one parent.
                    NewTab.Controls.Add(MainStartup.Monitor1)
                    ControlMain.Visible = True
                Catch w As Exception
                    MessageBox.Show(ReadException(w) & "New Tab Create Error")

                End Try
            End If


            Try
                ' A trailing grid row with an empty F4tName is dropped, but never when it is the
                ' only row; errors are swallowed so closing still continues.
                Dim rows1 As Integer = MainStartup.DataGridView1.Rows.Count - 1
                If rows1 <> 0 AndAlso MainStartup.DataGridView1.Rows.Item(rows1).Cells.Item("F4tName").Value = "" Then
                    MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
                End If
            Catch

            End Try
            ' Show followed by Hide makes MonitorValues load once without leaving it visible; this
            ' runs only when a monitor channel is set.
            If MainStartup.Menus.MonitorChan > 0 Then
                MonitorValues.Show()
                MonitorValues.Hide()
            End If
            MainStartup.MonitorEdit = False
            ControllerExists = False

            ' The scan timer is stopped before Close so it does not tick against a closing form.
            D4TScanTimer.Enabled = False
            Me.Close()
        Else
            ' On communication failure the row added for this controller is removed; an exception
            ' from an empty grid is ignored.
            MessageBox.Show("D4T Communication Error, it will not be activated")
            Try
                MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
            Catch

            End Try

            MainStartup.MonitorEdit = False
            ' MonitorDevice 0 leaves the shared menus with no monitor device after a failed
            ' attempt.
            MainStartup.Menus.MonitorDevice = 0
            MainStartup.Monitor1.MonitorValuesMenuItem.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Recurses once per InnerException level. An outer "A" with inner "B" yields "A", a line
    ''' break, "---------", a line break, then "B".
    ''' </summary>
    Function ReadException(ByVal ex As Exception) As String

        ReadException = ex.Message

        If (ex.InnerException IsNot Nothing) Then
            ReadException = ReadException & vbCrLf & "---------" & vbCrLf & ReadException(ex.InnerException)
        End If

    End Function

    ''' <summary>
    ''' Only the exact text "F" or "C" is changed, so "F" becomes a degree sign followed by F.
    ''' Setting Text raises TextChanged again, but the new text no longer matches, so the update
    ''' stops after one step.
    ''' </summary>
    Private Sub UnitsTxBx1_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx1.Text = "F" Or UnitsTxBx1.Text = "C" Then UnitsTxBx1.Text = Chr(176) & UnitsTxBx1.Text
    End Sub
    Private Sub UnitsTxBx2_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx2.Text = "F" Or UnitsTxBx2.Text = "C" Then UnitsTxBx2.Text = Chr(176) & UnitsTxBx2.Text
    End Sub
    Private Sub UnitsTxBx3_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx3.Text = "F" Or UnitsTxBx3.Text = "C" Then UnitsTxBx3.Text = Chr(176) & UnitsTxBx3.Text
    End Sub
    Private Sub UnitsTxBx4_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx4.Text = "F" Or UnitsTxBx4.Text = "C" Then UnitsTxBx4.Text = Chr(176) & UnitsTxBx4.Text
    End Sub
    Private Sub UnitsTxBx5_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx5.Text = "F" Or UnitsTxBx5.Text = "C" Then UnitsTxBx5.Text = Chr(176) & UnitsTxBx5.Text
    End Sub
    Private Sub UnitsTxBx6_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx6.Text = "F" Or UnitsTxBx6.Text = "C" Then UnitsTxBx6.Text = Chr(176) & UnitsTxBx6.Text
    End Sub
    Private Sub UnitsTxBx7_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx7.Text = "F" Or UnitsTxBx7.Text = "C" Then UnitsTxBx7.Text = Chr(176) & UnitsTxBx7.Text
    End Sub
    Private Sub UnitsTxBx8_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx8.Text = "F" Or UnitsTxBx8.Text = "C" Then UnitsTxBx8.Text = Chr(176) & UnitsTxBx8.Text
    End Sub
    Private Sub UnitsTxBx9_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx9.Text = "F" Or UnitsTxBx9.Text = "C" Then UnitsTxBx9.Text = Chr(176) & UnitsTxBx9.Text
    End Sub
    Private Sub UnitsTxBx10_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx10.Text = "F" Or UnitsTxBx10.Text = "C" Then UnitsTxBx10.Text = Chr(176) & UnitsTxBx10.Text
    End Sub
    Private Sub UnitsTxBx11_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx11.Text = "F" Or UnitsTxBx11.Text = "C" Then UnitsTxBx11.Text = Chr(176) & UnitsTxBx11.Text
    End Sub
    Private Sub UnitsTxBx12_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx12.Text = "F" Or UnitsTxBx12.Text = "C" Then UnitsTxBx12.Text = Chr(176) & UnitsTxBx12.Text
    End Sub
    ''' <summary>
    ''' Last of thirteen identical handlers; each one reads and writes only its own box.
    ''' </summary>
    Private Sub UnitsTxBx13_TextChanged(sender As Object, e As EventArgs)
        If UnitsTxBx13.Text = "F" Or UnitsTxBx13.Text = "C" Then UnitsTxBx13.Text = Chr(176) & UnitsTxBx13.Text
    End Sub

End Class
