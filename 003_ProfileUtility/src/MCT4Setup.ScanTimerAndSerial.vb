' Part of the MCT4Setup form that finds a free connection slot and sets up F4T connections over
' Ethernet or a serial Modbus port. A scan timer tick picks the first slot, from 1 to 50, whose
' SettingsF4T file is missing and passes it to SelectForm.Used. It then scans the addresses shown
' in up to six IP labels and updates the connection indicators and alarm tabs from IPfoundFlag.
' The serial button numbers a new connection one past the rows in MainStartup.DataGridView1, fills
' and saves SetupInfoTemp under that number, and checks the link. Opening the alarm tab runs the
' communications setup once, guarded by FirstTimeFlag, and reads three unit registers into labels;
' SetCommsMainSetupInfo maps the grid row count to the matching per-slot objects in MainStartup.
Imports System
Imports System.IO.Ports
Imports System.IO
Imports System.Xml
Imports System.Math
Imports System.Net
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports Profile
Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns nothing; its effects are the slot number handed to SelectForm.Used, the address
    ''' scans, and the visibility and enabled state of the connection controls and alarm tab pages.
    ''' </summary>
    Private Sub F4TScanTimer_Tick(sender As Object, e As EventArgs)

        Try
            Dim IPLine As String = "0"
            Dim BlowTime() As String = New String(6) {}
            Dim TimeSplit() As String = IPLine.Split(".")
            Dim SettingsFileName As String = ""
            Dim LastConnection As Short
            LastConnection = MainStartup.DataGridView1.RowCount + 1
            ' CurrentIPRow starts one past the grid's row count and keeps that value only when all
            ' fifty settings files exist; for example, 7 rows gives slot 8.
            Dim CurrentIPRow As Short = MainStartup.DataGridView1.RowCount + 1
            Dim FileNotFound As Boolean = False
            ' The folder sits under the machine-wide application data folder, and each check below
            ' appends a backslash and the file name by plain string concatenation.
            Dim Path As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' While IPLbl1F still shows the literal text "Label4", the whole tick is skipped: no
            ' file check, no slot selection and no scan.
            If IPLbl1F.Text <> "Label4" Then
                'Check setup files for empty ones and start there and exit
                If Not System.IO.File.Exists(Path + "\SettingsF4T1.XML") Then
                    ' When SettingsF4T1.XML is missing, slot 1 is chosen and every later check is
                    ' skipped.
                    CurrentIPRow = 1
                    FileNotFound = True
                End If
                ' Each check runs only while FileNotFound is still False, so the first missing
                ' file decides the slot and later gaps are ignored. For example, with files 1 to 3
                ' present and 4 missing, CurrentIPRow becomes 4 whether or not files 5 to 50
                ' exist.
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T2.XML") Then
                        CurrentIPRow = 2
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T3.XML") Then
                        CurrentIPRow = 3
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T4.XML") Then
                        CurrentIPRow = 4
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T5.XML") Then
                        CurrentIPRow = 5
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T6.XML") Then
                        CurrentIPRow = 6
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T7.XML") Then
                        CurrentIPRow = 7
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T8.XML") Then
                        CurrentIPRow = 8
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T9.XML") Then
                        CurrentIPRow = 9
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T10.XML") Then
                        CurrentIPRow = 10
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T11.XML") Then
                        CurrentIPRow = 11
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T12.XML") Then
                        CurrentIPRow = 12
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T13.XML") Then
                        CurrentIPRow = 13
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T14.XML") Then
                        CurrentIPRow = 14
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T15.XML") Then
                        CurrentIPRow = 15
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T16.XML") Then
                        CurrentIPRow = 16
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T17.XML") Then
                        CurrentIPRow = 17
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T18.XML") Then
                        CurrentIPRow = 18
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T19.XML") Then
                        CurrentIPRow = 19
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T20.XML") Then
                        CurrentIPRow = 20
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T21.XML") Then
                        CurrentIPRow = 21
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T22.XML") Then
                        CurrentIPRow = 22
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T23.XML") Then
                        CurrentIPRow = 23
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T24.XML") Then
                        CurrentIPRow = 24
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T25.XML") Then
                        CurrentIPRow = 25
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T26.XML") Then
                        CurrentIPRow = 26
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T27.XML") Then
                        CurrentIPRow = 27
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T28.XML") Then
                        CurrentIPRow = 28
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T29.XML") Then
                        CurrentIPRow = 29
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T30.XML") Then
                        CurrentIPRow = 30
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T31.XML") Then
                        CurrentIPRow = 31
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T32.XML") Then
                        CurrentIPRow = 32
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T33.XML") Then
                        CurrentIPRow = 33
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T34.XML") Then
                        CurrentIPRow = 34
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T35.XML") Then
                        CurrentIPRow = 35
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T36.XML") Then
                        CurrentIPRow = 36
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T37.XML") Then
                        CurrentIPRow = 37
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T38.XML") Then
                        CurrentIPRow = 38
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T39.XML") Then
                        CurrentIPRow = 39
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T40.XML") Then
                        CurrentIPRow = 40
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T41.XML") Then
                        CurrentIPRow = 41
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T42.XML") Then
                        CurrentIPRow = 42
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T43.XML") Then
                        CurrentIPRow = 43
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T44.XML") Then
                        CurrentIPRow = 44
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T45.XML") Then
                        CurrentIPRow = 45
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T46.XML") Then
                        CurrentIPRow = 46
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T47.XML") Then
                        CurrentIPRow = 47
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T48.XML") Then
                        CurrentIPRow = 48
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T49.XML") Then
                        CurrentIPRow = 49
                        FileNotFound = True
                    End If
                End If
                If FileNotFound = False Then
                    If Not System.IO.File.Exists(Path + "\SettingsF4T50.XML") Then
                        CurrentIPRow = 50
                        FileNotFound = True
                    End If
                End If
                FileNotFound = False
                ' The chosen slot number goes to SelectForm.Used together with this form's
                ' per-connection objects. This runs on every tick that passes the label check,
                ' before any IP scan.
                SelectForm.Used(CurrentIPRow, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SettingsFileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

                'End of setup file checks
                ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
                'Check for connection at certain IP for each F4T label that is visible
                If IPLbl1F.Visible = True Then
                    ' The first visible label is always scanned. Each later label is scanned only
                    ' when IPEqual finds no match with any lower-numbered label, so an address
                    ' shown in two labels is scanned once per tick.
                    ScanIP.MCT4Adresses(IPLbl1F.Text)
                End If
                If IPLbl2F.Visible = True Then
                    If IPEqual(IPLbl1F.Text, IPLbl2F.Text) = False Then
                        ScanIP.MCT4Adresses(IPLbl2F.Text)
                    End If
                End If
                If IPLbl3F.Visible = True Then
                    ' VB's And does not short-circuit, so every IPEqual comparison in these
                    ' conditions runs even after an earlier one has already matched.
                    If IPEqual(IPLbl1F.Text, IPLbl3F.Text) = False And IPEqual(IPLbl2F.Text, IPLbl3F.Text) = False Then
                        ScanIP.MCT4Adresses(IPLbl3F.Text)
                    End If
                End If
                If IPLbl4F.Visible = True Then
                    If IPEqual(IPLbl1F.Text, IPLbl4F.Text) = False And IPEqual(IPLbl2F.Text, IPLbl4F.Text) = False And IPEqual(IPLbl3F.Text, IPLbl4F.Text) = False Then
                        ScanIP.MCT4Adresses(IPLbl4F.Text)
                    End If
                End If
                If IPLbl5F.Visible = True Then
                    If IPEqual(IPLbl1F.Text, IPLbl5F.Text) = False And IPEqual(IPLbl2F.Text, IPLbl5F.Text) = False And IPEqual(IPLbl3F.Text, IPLbl5F.Text) = False And IPEqual(IPLbl4F.Text, IPLbl5F.Text) = False Then
                        ScanIP.MCT4Adresses(IPLbl5F.Text)
                    End If
                End If
                If IPLbl6F.Visible = True Then
                    If IPEqual(IPLbl1F.Text, IPLbl6F.Text) = False And IPEqual(IPLbl2F.Text, IPLbl6F.Text) = False And IPEqual(IPLbl3F.Text, IPLbl6F.Text) = False And IPEqual(IPLbl4F.Text, IPLbl6F.Text) = False And IPEqual(IPLbl5F.Text, IPLbl6F.Text) = False Then
                        ScanIP.MCT4Adresses(IPLbl6F.Text)
                    End If
                End If
                ' When at least one label is visible, the tick ends here. If IPfoundFlag is set
                ' after the scans, ListBoxFlag is raised; otherwise the thumbs-up picture and
                ' connect label are hidden and alarm tab pages 1 to 5 are disabled, leaving page 0
                ' as it was. With no visible label, none of these controls are touched.
                If (IPLbl1F.Visible Or IPLbl2F.Visible Or IPLbl3F.Visible Or IPLbl4F.Visible Or IPLbl5F.Visible Or IPLbl6F.Visible) = True Then
                    If IPfoundFlag = True Then
                        ListBoxFlag = True
                    Else
                        ThumbsUpPxBx.Visible = False
                        ConnectLbl.Visible = False
                        AlarmTab.TabPages(1).Enabled = False
                        AlarmTab.TabPages(2).Enabled = False
                        AlarmTab.TabPages(3).Enabled = False
                        AlarmTab.TabPages(4).Enabled = False
                        AlarmTab.TabPages(5).Enabled = False
                    End If
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Any exception in the tick is logged with its type and message and then swallowed.
            ' The timer keeps firing, and the controls stay in whatever state they had reached
            ' when the error happened.
            WriteToLog($"F4T scan tick error: {ex.GetType().FullName}: {ex.Message}")
        End Try

    End Sub

    ''' <summary>
    ''' Only selecting tab index 1 does anything. The first selection runs the communications and
    ''' tab setup; every selection then reads three unit values and writes them into CntrlUnitLbl1
    ''' to CntrlUnitLbl3.
    ''' </summary>
    Private Sub AlarmTab_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles AlarmTab.Selected
        Dim Count As Integer = 0
        Dim CurTab As TabPage = AlarmTab.SelectedTab
        Dim Units As Integer = 0
        If AlarmTab.SelectedIndex = 1 Then 'Alarm Tab
            ' The Communications.Init and MCT4InitConfig.TabPage setup runs only while
            ' FirstTimeFlag is False, and setting the flag afterwards stops it repeating.
            ' F4ChannelNumber is set to 20 before SetupInfoTemp is handed to Init.
            If Not FirstTimeFlag Then
                SetupInfoTemp.F4ChannelNumber = 20
                Dim MCTFlag = True
                Communications.Init(FileName1, SetupInfoTemp, MCTFlag, Nothing, Me)
                MCT4InitConfig.TabPage(ControlMain, Me, SetupInfoTemp)
                FirstTimeFlag = True
            End If

            ' Each unit read follows the same steps: ask for the read into ComPort.Register(0, 0),
            ' run one update with UpdateOnce, then take the value only when WaitFor.F4CommOK
            ' reports success. A value of 0 shows °C, 1 shows °F and 2 shows "PRC"; any other
            ' value leaves the label untouched.
            ComPort.ReadHoldingRegisters(ComPort.Register(0, 0), 1, 71, 1, 25)
            ComPort.UpdateOnce(0)
            ' On a failed read Units keeps its old value and the label is still written from it.
            ' For the first loop that value is 0, which shows °C. The later loops reset Units to
            ' -1 first, so a failed read leaves their label as it was.
            If WaitFor.F4CommOK(ComPort) Then
                Units = ComPort.Register(0, 0)
            End If
            If Units = 0 Then
                ' Chr(176) maps through the Windows ANSI code page, where it is the degree sign,
                ' so the label reads "°C".
                CntrlUnitLbl1.Text = Chr(176) + "C"
            End If
            If Units = 1 Then
                CntrlUnitLbl1.Text = Chr(176) + "F"
            End If
            If Units = 2 Then
                CntrlUnitLbl1.Text = "PRC"
            End If

            Units = -1
            ' The second and third reads differ from the first only in the 72 or 73 argument and
            ' in the label they fill. All three use Register(0, 0), so each value is copied into
            ' Units before the next read reuses that register.
            ComPort.ReadHoldingRegisters(ComPort.Register(0, 0), 1, 72, 1, 25)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Units = ComPort.Register(0, 0)
            End If
            If Units = 0 Then
                CntrlUnitLbl2.Text = Chr(176) + "C"
            End If
            If Units = 1 Then
                CntrlUnitLbl2.Text = Chr(176) + "F"
            End If
            If Units = 2 Then
                CntrlUnitLbl2.Text = "PRC"
            End If

            Units = -1
            ComPort.ReadHoldingRegisters(ComPort.Register(0, 0), 1, 73, 1, 25)
            ComPort.UpdateOnce(0)
            If WaitFor.F4CommOK(ComPort) Then
                Units = ComPort.Register(0, 0)
            End If
            If Units = 0 Then
                CntrlUnitLbl3.Text = Chr(176) + "C"
            End If
            If Units = 1 Then
                CntrlUnitLbl3.Text = Chr(176) + "F"
            End If
            If Units = 2 Then
                CntrlUnitLbl3.Text = "PRC"
            End If
        End If
    End Sub

    Private Function ValidateIPAddress(ByVal ipAddress As String) As Boolean
        WriteToLog("=== Starting IP Address Validation ===")
        WriteToLog($"Input IP address: {ipAddress}")

        Try
            If String.IsNullOrEmpty(ipAddress) Then
                WriteToLog("IP address is null or empty")
                Return False
            End If

            ' Split keeps empty entries. For example, "1..2.3" gives four parts with an empty
            ' second part, which then fails TryParse rather than the part count.
            Dim parts() As String = ipAddress.Split("."c)
            WriteToLog($"Number of IP address parts: {parts.Length}")

            If parts.Length <> 4 Then
                WriteToLog($"Invalid number of parts in IP address. Expected: 4, Got: {parts.Length}")
                Return False
            End If

            For i As Integer = 0 To parts.Length - 1
                WriteToLog($"Validating part {i + 1}: {parts(i)}")

                Dim value As Integer
                ' Integer.TryParse with its default style accepts surrounding spaces, a leading
                ' sign and leading zeros. So parts such as " 7", "+7" or "007" count as valid
                ' numbers here; "-0" parses to 0 and also passes the range check.
                If Not Integer.TryParse(parts(i), value) Then
                    WriteToLog($"Part {i + 1} is not a valid number: {parts(i)}")
                    Return False
                End If

                If value < 0 Or value > 255 Then
                    WriteToLog($"Part {i + 1} is out of range (0-255): {value}")
                    Return False
                End If

                WriteToLog($"Part {i + 1} validated successfully: {value}")
            Next

            WriteToLog($"=== IP Address Validation Successful: {ipAddress} ===")
            Return True
        Catch ex As Exception
            WriteToLog($"=== IP Address Validation Error ===")
            WriteToLog($"Error Type: {ex.GetType().FullName}")
            WriteToLog($"Error Message: {ex.Message}")
            WriteToLog($"Stack Trace: {ex.StackTrace}")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds a serial connection: checks the inputs, numbers the connection, fills SetupInfoTemp,
    ''' saves it under that number, selects it and tests the link. For example, with 3 grid rows,
    ''' address "5" and "COM3" selected, the number is 4, a default name becomes "F4T Name 4",
    ''' IPAddress becomes "Slave #: 4" and ComPort becomes "3".
    ''' </summary>
    Private Sub SerialBtn_Click(sender As Object, e As EventArgs) Handles SerialBtn.Click


        ' The Modbus address must be non-empty and parse as an Int16, the same rule that
        ' Convert.ToInt16 below applies, and a COM port must be selected before anything is saved.
        If Not NetworkAddr.Text = "" AndAlso Short.TryParse(NetworkAddr.Text, Nothing) Then
            ' Without a selected COM port the handler shows a message and returns before any field
            ' is set or anything is saved.
            If PortCmboBx.SelectedItem Is Nothing Then
                MessageBox.Show("Please select a COM port")
                Exit Sub
            End If
            Dim ComDeviceNumber As String = ""
            Dim IntComDeviceNumber As Integer = 0
            Dim LastConnection As Short
            ' The new connection number is one past the current grid row count. It is reused for
            ' the default name, the IPAddress text, F4tNumber, the save key and the
            ' SelectForm.Used call, so all of them agree.
            LastConnection = MainStartup.DataGridView1.RowCount + 1
            ' AddComm.ToMCT4Array receives SetupInfoTemp before any of the fields below are filled
            ' in for this connection.
            AddComm.ToMCT4Array(SetupInfoTemp, LastConnection, Me)
            ' Only the exact default text is replaced. Any other name is kept as typed, so two
            ' connections can end up with the same custom name.
            If NameTxtBx.Text = "F4T Name" Then 'If the name is the default then make it unique
                NameTxtBx.Text = "F4T Name " + LastConnection.ToString
            End If

            'Set Modbus Address (network id)
            SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)
            ' A serial connection has no IP address, so the IPAddress field holds "Slave #: "
            ' followed by the connection number.
            SetupInfoTemp.IPAddress = "Slave #: " + LastConnection.ToString

            'Find and set COM port
            ComDeviceNumber = PortCmboBx.SelectedItem.ToString.Replace("COM", "")
            ' ComDeviceNumber above is the combo text with "COM" removed, so "COM3" becomes "3".
            ' A missing selection is handled at the start of this handler.
            SetupInfoTemp.ComType = True 'Default for F4
            ' Duplicate.PortCheck gets the port digits, for example "3". Only a non-zero result is
            ' stored in ComPortNumber; a zero result leaves ComPortNumber as it was.
            IntComDeviceNumber = Duplicate.PortCheck(ComDeviceNumber)
            If IntComDeviceNumber <> 0 Then
                SetupInfoTemp.ComPortNumber = IntComDeviceNumber
            Else
                SetupInfoTemp.ComPort = LastConnection
            End If
            ' Serial setup stores channel number 0, while the alarm tab's first-time setup stores
            ' 20 before initialising communications.
            SetupInfoTemp.F4ChannelNumber = 0

            SetupInfoTemp.F4tNumber = LastConnection 'Set the connection number

            ' ComPort ends up as the selected port text without the "COM" prefix, for example "3"
            ' for "COM3".
            SetupInfoTemp.ComPort = ComDeviceNumber

            ' The save happens only after every field above is set. F4tNumber, converted with
            ' CInt, is the key that StoreSetupInfo.SaveValues stores under.
            StoreSetupInfo.SaveValues(SetupInfoTemp, CInt(SetupInfoTemp.F4tNumber))

            ' Here SelectForm.Used receives the connection number as text, while the timer tick
            ' passes its slot as a Short.
            SelectForm.Used(SetupInfoTemp.F4tNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' CheckF4TConnection is given the raw address text, which the opening check has
            ' already confirmed parses as an Int16.
            CheckF4TConnection(ComPort, NetworkAddr.Text, SetupInfoTemp)


        Else
            ' Reached for an empty, non-numeric or out-of-range address, for example "abc" or
            ' "40000", which is above the Int16 maximum of 32767. Nothing is saved in that case.
            MessageBox.Show("Please enter a valid Modbus address for the networked Controller")

        End If
    End Sub


    ''' <summary>
    ''' Stores the selected index in SetupInfoTemp.InputScale and returns without storing while
    ''' SetupInfoTemp is Nothing. The Select Case names indices 0 to 3 with comments only.
    ''' </summary>
    Private Sub InputScaleCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InputScaleCmBx.SelectedIndexChanged
        If SetupInfoTemp Is Nothing Then
            Exit Sub
        End If

        ' SelectedIndex is -1 when the selection is cleared, and that value is stored unchanged.
        SetupInfoTemp.InputScale = InputScaleCmBx.SelectedIndex
        Select Case InputScaleCmBx.SelectedIndex
            Case 0
                ' Temperature mode
            Case 1
                ' PT
            Case 2
                ' HA
            Case 3
                ' M
        End Select
    End Sub

    ''' <summary>
    ''' Replaces the caller's variables through ByRef with MainStartup's objects for the slot equal
    ''' to the grid row count, which is the last existing row rather than the next free one used
    ''' elsewhere in this form. For example, 3 rows gives AxMbaxp3, SetupInfo3 and ControlMain3. A
    ''' row count of 0 or above 50 matches no case and changes nothing.
    ''' </summary>
    Private Sub SetCommsMainSetupInfo(ByRef ComPort As AxMBAXPLib.AxMbaxp, ByRef SetupInfoTemp As SetupInfo, ByRef ControlMain As Main1)
        Dim F4TNumber As Short = MainStartup.DataGridView1.RowCount
        Select Case F4TNumber

            ' Slots 1 to 25 replace all three references: the Modbus control, the setup record and
            ' the main control.
            Case 1
                ComPort = MainStartup.AxMbaxp1
                SetupInfoTemp = MainStartup.SetupInfo1
                ControlMain = MainStartup.ControlMain1
            Case 2
                ComPort = MainStartup.AxMbaxp2
                SetupInfoTemp = MainStartup.SetupInfo2
                ControlMain = MainStartup.ControlMain2
            Case 3
                ComPort = MainStartup.AxMbaxp3
                SetupInfoTemp = MainStartup.SetupInfo3
                ControlMain = MainStartup.ControlMain3
            Case 4
                ComPort = MainStartup.AxMbaxp4
                SetupInfoTemp = MainStartup.SetupInfo4
                ControlMain = MainStartup.ControlMain4
            Case 5
                ComPort = MainStartup.AxMbaxp5
                SetupInfoTemp = MainStartup.SetupInfo5
                ControlMain = MainStartup.ControlMain5
            Case 6
                ComPort = MainStartup.AxMbaxp6
                SetupInfoTemp = MainStartup.SetupInfo6
                ControlMain = MainStartup.ControlMain6
            Case 7
                ComPort = MainStartup.AxMbaxp7
                SetupInfoTemp = MainStartup.SetupInfo7
                ControlMain = MainStartup.ControlMain7
            Case 8
                ComPort = MainStartup.AxMbaxp8
                SetupInfoTemp = MainStartup.SetupInfo8
                ControlMain = MainStartup.ControlMain8
            Case 9
                ComPort = MainStartup.AxMbaxp9
                SetupInfoTemp = MainStartup.SetupInfo9
                ControlMain = MainStartup.ControlMain9
            Case 10
                ComPort = MainStartup.AxMbaxp10
                SetupInfoTemp = MainStartup.SetupInfo10
                ControlMain = MainStartup.ControlMain10
            Case 11
                ComPort = MainStartup.AxMbaxp11
                SetupInfoTemp = MainStartup.SetupInfo11
                ControlMain = MainStartup.ControlMain11
            Case 12
                ComPort = MainStartup.AxMbaxp12
                SetupInfoTemp = MainStartup.SetupInfo12
                ControlMain = MainStartup.ControlMain12
            Case 13
                ComPort = MainStartup.AxMbaxp13
                SetupInfoTemp = MainStartup.SetupInfo13
                ControlMain = MainStartup.ControlMain13
            Case 14
                ComPort = MainStartup.AxMbaxp14
                SetupInfoTemp = MainStartup.SetupInfo14
                ControlMain = MainStartup.ControlMain14
            Case 15
                ComPort = MainStartup.AxMbaxp15
                SetupInfoTemp = MainStartup.SetupInfo15
                ControlMain = MainStartup.ControlMain15
            Case 16
                ComPort = MainStartup.AxMbaxp16
                SetupInfoTemp = MainStartup.SetupInfo16
                ControlMain = MainStartup.ControlMain16
            Case 17
                ComPort = MainStartup.AxMbaxp17
                SetupInfoTemp = MainStartup.SetupInfo17
                ControlMain = MainStartup.ControlMain17
            Case 18
                ComPort = MainStartup.AxMbaxp18
                SetupInfoTemp = MainStartup.SetupInfo18
                ControlMain = MainStartup.ControlMain18
            Case 19
                ComPort = MainStartup.AxMbaxp19
                SetupInfoTemp = MainStartup.SetupInfo19
                ControlMain = MainStartup.ControlMain19
            Case 20
                ComPort = MainStartup.AxMbaxp20
                SetupInfoTemp = MainStartup.SetupInfo20
                ControlMain = MainStartup.ControlMain20
            Case 21
                ComPort = MainStartup.AxMbaxp21
                SetupInfoTemp = MainStartup.SetupInfo21
                ControlMain = MainStartup.ControlMain21
            Case 22
                ComPort = MainStartup.AxMbaxp22
                SetupInfoTemp = MainStartup.SetupInfo22
                ControlMain = MainStartup.ControlMain22
            Case 23
                ComPort = MainStartup.AxMbaxp23
                SetupInfoTemp = MainStartup.SetupInfo23
                ControlMain = MainStartup.ControlMain23
            Case 24
                ComPort = MainStartup.AxMbaxp24
                SetupInfoTemp = MainStartup.SetupInfo24
                ControlMain = MainStartup.ControlMain24
            Case 25
                ComPort = MainStartup.AxMbaxp25
                SetupInfoTemp = MainStartup.SetupInfo25
                ControlMain = MainStartup.ControlMain25
            ' From slot 26 to slot 50 only ComPort is replaced, and SetupInfoTemp and ControlMain
            ' keep the values the caller passed in.
            Case 26
                ComPort = MainStartup.AxMbaxp26
            Case 27
                ComPort = MainStartup.AxMbaxp27
            Case 28
                ComPort = MainStartup.AxMbaxp28
            Case 29
                ComPort = MainStartup.AxMbaxp29
            Case 30
                ComPort = MainStartup.AxMbaxp30
            Case 31
                ComPort = MainStartup.AxMbaxp31
            Case 32
                ComPort = MainStartup.AxMbaxp32
            Case 33
                ComPort = MainStartup.AxMbaxp33
            Case 34
                ComPort = MainStartup.AxMbaxp34
            Case 35
                ComPort = MainStartup.AxMbaxp35
            Case 36
                ComPort = MainStartup.AxMbaxp36
            Case 37
                ComPort = MainStartup.AxMbaxp37
            Case 38
                ComPort = MainStartup.AxMbaxp38
            Case 39
                ComPort = MainStartup.AxMbaxp39
            Case 40
                ComPort = MainStartup.AxMbaxp40
            Case 41
                ComPort = MainStartup.AxMbaxp41
            Case 42
                ComPort = MainStartup.AxMbaxp42
            Case 43
                ComPort = MainStartup.AxMbaxp43
            Case 44
                ComPort = MainStartup.AxMbaxp44
            Case 45
                ComPort = MainStartup.AxMbaxp45
            Case 46
                ComPort = MainStartup.AxMbaxp46
            Case 47
                ComPort = MainStartup.AxMbaxp47
            Case 48
                ComPort = MainStartup.AxMbaxp48
            Case 49
                ComPort = MainStartup.AxMbaxp49
            Case 50
                ComPort = MainStartup.AxMbaxp50
        End Select


    End Sub

End Class
