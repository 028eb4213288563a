''' <summary>
''' A Windows Forms editor for one PM controller setup. On load it scales itself to the display,
''' passes its fields to SelectForm.Used, fills its controls through SetupEditInit.PMSetupInit and
''' shows the IPMSetupEdit form whose number matches its own title. The toggle buttons keep their
''' YES/NO or Used/Not Used state only in their Text, which the save routines are given through Me.
''' ExitButton_Click saves the edits, polls the controller, writes the setup as XML, reads it back,
''' updates the main grid and chart, and then closes the form. Button1 closes it without saving.
''' </summary>
Public Class PMSetupEdit

    Private ComPort As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private FileName As String = ""
    Private hx As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    Private IsLoading As Boolean = False
    Public LastTypeFlag As Boolean = False


    Private rs As New Resize

    Private Sub PMSetupEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim myos As OperatingSystem = Environment.OSVersion
            Dim ver As Version = myos.Version
            ' VB evaluates And before Or, so scaling is skipped when the OS version is 6.1 or when
            ' DisplayScale is True, whatever the version.
            If ver.Major = 6 And ver.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then
            Else
                ' AdditionalScale damps the screen scale. When widthScale is above 1 it is 1.0 if
                ' TestScale is exactly 1.5 and 0.75 otherwise. When widthScale is 1 or less it is
                ' 1.
                Dim AdditionalScale As Single = 0
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        AdditionalScale = 1.0
                    Else
                        AdditionalScale = 0.75
                    End If
                Else
                    AdditionalScale = 1
                End If
                rs.FindAllControls(Me)
                Dim newSize As New Size
                ' Worked case: an 800-pixel-wide form with widthScale 1.25 and TestScale 1.25
                ' gives AdditionalScale 0.75. The new width is 800 × 1.25 × 0.75 = 750, converted
                ' to an integer for the Size.
                newSize = New Size(Me.Size.Width * MainStartup.widthScale * AdditionalScale, Me.Height * MainStartup.heightScale * AdditionalScale)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)
                Me.Size = newSize
            End If
            ' TopMost keeps this editor above the main window while it is open.
            Me.TopMost = True
            ' If any step throws, loading stops, a message is shown and IsLoading is reset.
            IsLoading = True
            ' SetupError is set to True on every load and is not cleared anywhere in this form.
            MainStartup.SetupError = True
            ' ExitButton_Click makes the same call with the same argument list, so load and save
            ' both start from one set of fields. SetupInfoTemp, ControlMain and ComPort are read
            ' only after this call.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, Me, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' The tab index is one past the grid row index, so row 0 selects tab 1. If CurrentRow
            ' is Nothing, the exception goes to the Catch and the rest of the load is
            ' skipped.
            MainStartup.MainTab.SelectedIndex = MainStartup.DataGridView1.CurrentRow.Index + 1
            ' Runs after the tab switch, with the setup object obtained above and this form, so
            ' that the controls hold the stored values before the matching IPMSetupEdit form
            ' appears.
            SetupEditInit.PMSetupInit(SetupInfoTemp, Me)
            ' GetHostEntry throws if the host name cannot be resolved. That sends control to the
            ' Catch before any IPMSetupEdit form is shown.
            Dim host = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
            For Each ip As System.Net.IPAddress In host.AddressList
                If ip.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                    ip.ToString()
                End If
            Next


            ' The title picks which of the fifty IPMSetupEdit forms to show. A title outside "PM
            ' Edit Setup 1" to "PM Edit Setup 50" matches no case, and nothing more is shown.
            Select Case Me.Text
                Case "PM Edit Setup 1"
                    IPMSetupEdit1.Show()
                Case "PM Edit Setup 2"
                    IPMSetupEdit2.Show()
                Case "PM Edit Setup 3"
                    IPMSetupEdit3.Show()
                Case "PM Edit Setup 4"
                    IPMSetupEdit4.Show()
                Case "PM Edit Setup 5"
                    IPMSetupEdit5.Show()
                Case "PM Edit Setup 6"
                    IPMSetupEdit6.Show()
                Case "PM Edit Setup 7"
                    IPMSetupEdit7.Show()
                Case "PM Edit Setup 8"
                    IPMSetupEdit8.Show()
                Case "PM Edit Setup 9"
                    IPMSetupEdit9.Show()
                Case "PM Edit Setup 10"
                    IPMSetupEdit10.Show()
                Case "PM Edit Setup 11"
                    IPMSetupEdit11.Show()
                Case "PM Edit Setup 12"
                    IPMSetupEdit12.Show()
                Case "PM Edit Setup 13"
                    IPMSetupEdit13.Show()
                Case "PM Edit Setup 14"
                    IPMSetupEdit14.Show()
                Case "PM Edit Setup 15"
                    IPMSetupEdit15.Show()
                Case "PM Edit Setup 16"
                    IPMSetupEdit16.Show()
                Case "PM Edit Setup 17"
                    IPMSetupEdit17.Show()
                Case "PM Edit Setup 18"
                    IPMSetupEdit18.Show()
                Case "PM Edit Setup 19"
                    IPMSetupEdit19.Show()
                Case "PM Edit Setup 20"
                    IPMSetupEdit20.Show()
                Case "PM Edit Setup 21"
                    IPMSetupEdit21.Show()
                Case "PM Edit Setup 22"
                    IPMSetupEdit22.Show()
                Case "PM Edit Setup 23"
                    IPMSetupEdit23.Show()
                Case "PM Edit Setup 24"
                    IPMSetupEdit24.Show()
                Case "PM Edit Setup 25"
                    IPMSetupEdit25.Show()
                Case "PM Edit Setup 26"
                    IPMSetupEdit26.Show()
                Case "PM Edit Setup 27"
                    IPMSetupEdit27.Show()
                Case "PM Edit Setup 28"
                    IPMSetupEdit28.Show()
                Case "PM Edit Setup 29"
                    IPMSetupEdit29.Show()
                Case "PM Edit Setup 30"
                    IPMSetupEdit30.Show()
                Case "PM Edit Setup 31"
                    IPMSetupEdit31.Show()
                Case "PM Edit Setup 32"
                    IPMSetupEdit32.Show()
                Case "PM Edit Setup 33"
                    IPMSetupEdit33.Show()
                Case "PM Edit Setup 34"
                    IPMSetupEdit34.Show()
                Case "PM Edit Setup 35"
                    IPMSetupEdit35.Show()
                Case "PM Edit Setup 36"
                    IPMSetupEdit36.Show()
                Case "PM Edit Setup 37"
                    IPMSetupEdit37.Show()
                Case "PM Edit Setup 38"
                    IPMSetupEdit38.Show()
                Case "PM Edit Setup 39"
                    IPMSetupEdit39.Show()
                Case "PM Edit Setup 40"
                    IPMSetupEdit40.Show()
                Case "PM Edit Setup 41"
                    IPMSetupEdit41.Show()
                Case "PM Edit Setup 42"
                    IPMSetupEdit42.Show()
                Case "PM Edit Setup 43"
                    IPMSetupEdit43.Show()
                Case "PM Edit Setup 44"
                    IPMSetupEdit44.Show()
                Case "PM Edit Setup 45"
                    IPMSetupEdit45.Show()
                Case "PM Edit Setup 46"
                    IPMSetupEdit46.Show()
                Case "PM Edit Setup 47"
                    IPMSetupEdit47.Show()
                Case "PM Edit Setup 48"
                    IPMSetupEdit48.Show()
                Case "PM Edit Setup 49"
                    IPMSetupEdit49.Show()
                Case "PM Edit Setup 50"
                    IPMSetupEdit50.Show()
            End Select
            ' Reached only when every earlier step succeeded. The Catch clears the flag on the
            ' failure path.
            IsLoading = False
        Catch ex As Exception
            IsLoading = False
            ' The exception text is appended to a fixed prefix, so the user can see which step of
            ' the load failed.
            MessageBox.Show("PM Setup load error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button's Text is its only state. "NO" switches it to YES, shows LoopCmboBx1 and
    ''' UnitsTxBx1 and turns the text green. Any other text falls to the NO branch and hides both
    ''' controls.
    ''' </summary>
    Private Sub SensorPresentBtn1_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn1.Click
        If SensorPresentBtn1.Text = "NO" Then
            SensorPresentBtn1.ForeColor = Color.DarkGreen
            SensorPresentBtn1.BackColor = Color.Gainsboro
            SensorPresentBtn1.Text = "YES"
            LoopCmboBx1.Visible = True
            UnitsTxBx1.Visible = True
        Else
            SensorPresentBtn1.ForeColor = Color.Black
            SensorPresentBtn1.BackColor = Color.Gainsboro
            SensorPresentBtn1.Text = "NO"
            LoopCmboBx1.Visible = False
            UnitsTxBx1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same toggle as SensorPresentBtn1_Click, applied to LoopCmboBx2 and UnitsTxBx2.
    ''' </summary>
    Private Sub SensorPresentBtn2_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn2.Click
        If SensorPresentBtn2.Text = "NO" Then
            SensorPresentBtn2.ForeColor = Color.DarkGreen
            SensorPresentBtn2.BackColor = Color.Gainsboro
            SensorPresentBtn2.Text = "YES"
            LoopCmboBx2.Visible = True
            UnitsTxBx2.Visible = True
        Else
            SensorPresentBtn2.ForeColor = Color.Black
            SensorPresentBtn2.BackColor = Color.Gainsboro
            SensorPresentBtn2.Text = "NO"
            LoopCmboBx2.Visible = False
            UnitsTxBx2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Same YES/NO text and colour toggle as the sensor buttons, but it shows or hides no other
    ''' controls.
    ''' </summary>
    Private Sub LimitBtn1_Click(sender As Object, e As EventArgs) Handles LimitBtn1.Click
        If LimitBtn1.Text = "NO" Then
            LimitBtn1.ForeColor = Color.DarkGreen
            LimitBtn1.BackColor = Color.Gainsboro
            LimitBtn1.Text = "YES"
        Else
            LimitBtn1.ForeColor = Color.Black
            LimitBtn1.BackColor = Color.Gainsboro
            LimitBtn1.Text = "NO"
        End If
    End Sub

    ''' <summary>
    ''' Only closes the form. None of the save, polling or grid updates that ExitButton_Click
    ''' performs take place.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, Me, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' The row index is captured before SetupInfoTemp is replaced further down. Every "Off
        ' Line" test below keeps reading this earlier row.
        Dim a As Integer = SetupInfoTemp.F4TRowNumber
        Password.TextBox1.Text = ""
        ' The chart is disabled before anything is saved or polled. This handler never enables it
        ' again.
        ControlMain.Chart1.Enabled = False
        Dim Name As String = NameTxBx1.Text
        Dim Start As Boolean = True
        ' Both save routines run before the controller is polled. PMSaveSetupEditValues runs a
        ' second time below, but only for rows that are not "Off Line".
        SaveSettings.PMSaveSetupEditValues(SetupInfoTemp, ControlMain, Me)
        SaveSetupEdit.PMSaveValues(SetupInfoTemp, Me, ControlMain)
        ' StartPolling is the left operand, so it is called in every case, even for an "Off Line"
        ' row. Its result decides only for on-line rows, because for an "Off Line" row the Or is
        ' already true.
        If GetProfileValues.StartPolling(ComPort, SetupInfoTemp, ControlMain, Control, SetupGraph, DataLogSetup, ProfileEditor, Start) = True Or MainStartup.DataGridView1.Rows(a).Cells("NetworkAddress").Value = "Off Line" = True Then
            If Not MainStartup.DataGridView1.Rows(a).Cells("NetworkAddress").Value = "Off Line" Then
                SaveSettings.PMSaveSetupEditValues(SetupInfoTemp, ControlMain, Me)
                ' Only on-line controllers get the second save and the address write through
                ' PMSetupExit.SaveAdresses, which is also given the RuiOffset.
                PMSetupExit.SaveAdresses(ComPort, ControlMain, SetupInfoTemp, Control, Alarm1, DataLogSetup, SetupGraph, ProfileEditor, Tune, SetupInfoTemp.RuiOffset)
            End If

            ' Settings go under the common application data folder in ProcessView\Settings. The
            ' folder is created if it is missing, so the first save on a new machine does not fail
            ' on the path.
            Dim SavePath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            Dim Path As String = System.IO.Path.Combine(SavePath, FileName)
            If Not System.IO.Directory.Exists(SavePath) Then
                System.IO.Directory.CreateDirectory(SavePath)
            End If

            ' SaveXML reports success as a Boolean. On False no message appears and the handler
            ' carries on with the read-back.
            Dim Save As Boolean = XmlFileHelper.SaveXML(Path, SetupInfoTemp, GetType(SetupInfo))
            If Save = True Then
                MessageBox.Show("Setup Saved")
            End If

            ' Reading the file back means the grid and chart updates below use the values as
            ' stored on disk, not the in-memory copy.
            SetupInfoTemp = GetSetupInfo.ReadFile(SetupInfoTemp, FileName)



            ' The name cell is found by the reloaded F4TRowNumber, while the "Off Line" tests
            ' still use the row index captured before saving.
            MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName
            If Not MainStartup.DataGridView1.Rows(a).Cells("NetworkAddress").Value = "Off Line" Then
                MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress
            End If

            If Not MainStartup.DataGridView1.Rows(a).Cells("NetworkAddress").Value = "Off Line" Then
                ' Both Y axes take their limits from the reloaded setup, and
                ' ReadAllParameters.StartPolling then begins reading from the controller. This
                ' happens for on-line rows only.
                ControlMain.Chart1.ChartAreas(0).AxisY.Minimum = SetupInfoTemp.YaxisMinL
                ControlMain.Chart1.ChartAreas(0).AxisY.Maximum = SetupInfoTemp.YaxisMaxL
                ControlMain.Chart1.ChartAreas(0).AxisY2.Minimum = SetupInfoTemp.YaxisMinR
                ControlMain.Chart1.ChartAreas(0).AxisY2.Maximum = SetupInfoTemp.YaxisMaxR
                ReadAllParameters.StartPolling(ComPort, SetupInfoTemp, ControlMain)
            End If
        Else
            ' On a failed poll nothing is written to disk, but the row removal and Close below
            ' still run.
            MessageBox.Show("PM Controller Communication Error, it will not be activated")
        End If
        ' Runs after either branch, so the last grid row is removed whether or not the save
        ' succeeded. With an empty grid the index is -1, RemoveAt throws, and Me.Close is not
        ' reached.
        MainStartup.DataGridView1.Rows.RemoveAt(MainStartup.DataGridView1.Rows.Count - 1)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Flips the text between "Used" and "Not Used". Any text other than "Used" becomes "Used".
    ''' </summary>
    Private Sub OutButton1_Click(sender As Object, e As EventArgs) Handles OutButton1.Click
        If OutButton1.Text = "Used" Then
            OutButton1.Text = "Not Used"
        Else
            OutButton1.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Same Used/Not Used text toggle as OutButton1_Click.
    ''' </summary>
    Private Sub OutButton2_Click(sender As Object, e As EventArgs) Handles OutButton2.Click
        If OutButton2.Text = "Used" Then
            OutButton2.Text = "Not Used"
        Else
            OutButton2.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' AlarmButton1 to AlarmButton4 share this toggle. Each one's state exists only in its own
    ''' Text.
    ''' </summary>
    Private Sub AlarmButton1_Click(sender As Object, e As EventArgs) Handles AlarmButton1.Click
        If AlarmButton1.Text = "Used" Then
            AlarmButton1.Text = "Not Used"
        Else
            AlarmButton1.Text = "Used"
        End If
    End Sub

    Private Sub AlarmButton2_Click(sender As Object, e As EventArgs) Handles AlarmButton2.Click
        If AlarmButton2.Text = "Used" Then
            AlarmButton2.Text = "Not Used"
        Else
            AlarmButton2.Text = "Used"
        End If
    End Sub

    Private Sub AlarmButton3_Click(sender As Object, e As EventArgs) Handles AlarmButton3.Click
        If AlarmButton3.Text = "Used" Then
            AlarmButton3.Text = "Not Used"
        Else
            AlarmButton3.Text = "Used"
        End If
    End Sub

    Private Sub AlarmButton4_Click(sender As Object, e As EventArgs) Handles AlarmButton4.Click
        If AlarmButton4.Text = "Used" Then
            AlarmButton4.Text = "Not Used"
        Else
            AlarmButton4.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Typing a bare "F" or "C" prefixes ChrW(176), so "F" becomes "°F". The new text no longer
    ''' matches, so the re-raised TextChanged does not loop.
    ''' </summary>
    Private Sub UnitsTxBx1_TextChanged(sender As Object, e As EventArgs) Handles UnitsTxBx1.TextChanged
        If UnitsTxBx1.Text = "F" Or UnitsTxBx1.Text = "C" Then
            UnitsTxBx1.Text = ChrW(176) & UnitsTxBx1.Text
        End If
    End Sub

    ''' <summary>
    ''' Same degree-prefix rule as UnitsTxBx1, so typing "C" becomes "°C". Text that already has the
    ''' degree sign is left alone.
    ''' </summary>
    Private Sub UnitsTxBx2_TextChanged(sender As Object, e As EventArgs) Handles UnitsTxBx2.TextChanged
        If UnitsTxBx2.Text = "F" Or UnitsTxBx2.Text = "C" Then
            UnitsTxBx2.Text = ChrW(176) & UnitsTxBx2.Text
        End If
    End Sub

End Class
