' Lets the user pick how the controller in the selected grid row is reached, either Ethernet by IP
' address or Modbus RTU over a serial port, and saves that choice. Load and the RTU checkbox
' handler fill the controls from SetupInfoTemp and show the set of controls that matches the mode.
' The two keypad buttons check typed addresses before putting them into labels. The exit button
' copies the choice into ComPort and SetupInfoTemp, reopens the connection, writes the setup as
' XML and refreshes the main screen. The serial mode is stored in SetupInfoTemp.IPAddress with a
' "Slave #: " prefix, and Load checks for that prefix to decide which mode to show.
Imports System.IO.Ports
Imports System.Xml.Serialization
Imports System.IO
Imports System.Net
Imports System.Threading.Thread

Public Class Comms
    ''' <summary>
    ''' Starts as a fresh instance. IPaddressBtn_Click can replace it with one of MainStartup's
    ''' fifty AxMbaxp controls.
    ''' </summary>
    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo
    Dim SetupEdit As SetupEdit
    Public Control As Profile.Utility.Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim FileName As String = ""
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim PMSetupEdit As PMSetupEdit
    Dim NewTab As TabPage = New TabPage
    Dim IsLoaded As Boolean = False
    Dim DataLogSettingsTemp As DataLogSettings
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Holds the serial port names found on the PC each time the serial controls are filled.
    ''' </summary>
    Dim myPort As Array
    ''' <summary>
    ''' Setup XML files are written under the shared application data folder. The exit button
    ''' creates the folder if it is missing.
    ''' </summary>
    Dim folderPath = Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

    Private Sub Comms_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim txth As Short
            ' The grid row index is 0-based, so the first row gives 1. That number picks the
            ' controller slot for this form.
            txth = MainStartup.DataGridView1.CurrentRow.Index + 1
            MainStartup.SetupError = True

            ' Load and the exit button both pass the 1-based row number together with the form's
            ' fields. The code that follows reads ComPort and SetupInfoTemp after this call.
            Call SelectForm.Used(txth, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)


            ' A "Slave" marker in the stored address means the exit button last saved this
            ' controller in serial mode. In that case the serial controls are shown and filled
            ' instead of the IP label.
            If SetupInfoTemp.IPAddress.ToString.Contains("Slave") Then
                ModbusRTUCkBx.Checked = True
                SerialTitleLbl.Visible = True
                PCComLbl.Visible = True
                PortCmboBx.Visible = True
                BaudRateLbl.Visible = True
                BaudRateCmboBx.Visible = True
                BaudRateCmboBx.SelectedItem = (SetupInfoTemp.BaudRate)
                NetworkAddrBtn.Visible = True
                AddressLbl.Visible = True
                NetworkAddr.Visible = True
                IPLabel.Visible = False
                Dim i As Integer
                myPort = System.IO.Ports.SerialPort.GetPortNames()
                PortCmboBx.Items.Clear()
                ' UBound is -1 when no ports exist, so the loop body does not run. After the loop,
                ' i equals the port count: three ports give UBound 2 and i ends at 3.
                For i = 0 To UBound(myPort, 1)
                    PortCmboBx.Items.Add(myPort(i))
                Next

                ' Preselects the first listed port only when at least one port was found.
                If i > 0 Then
                    PortCmboBx.Text = PortCmboBx.Items(0)
                End If
                Dim myport1 As String
                myport1 = Convert.ToString(SetupInfoTemp.ComPort)

                ' A stored port number of 3 gives "COM3". It is set as the text even if that port
                ' is not in the list.
                myport1 = "COM" + myport1
                Dim txtsearch = PortCmboBx.FindString(myport1)
                PortCmboBx.Text = myport1

                ' A baud rate of zero means none was saved, so the first entry is shown instead.
                ' The exit button maps that entry to 19200.
                If SetupInfoTemp.BaudRate <> 0 Then
                    BaudRateCmboBx.Text = SetupInfoTemp.BaudRate
                Else
                    BaudRateCmboBx.SelectedIndex = 0
                End If
                ' Strips the prefix the exit button adds, so "Slave #: 5" shows as "5".
                NetworkAddr.Text = SetupInfoTemp.IPAddress.ToString.Replace("Slave #: ", "")
            Else
                ModbusRTUCkBx.Checked = False
                IPLabel.Visible = True
                IPLabel.Text = (SetupInfoTemp.IPAddress)
                SerialTitleLbl.Visible = False
                PCComLbl.Visible = False
                PortCmboBx.Visible = False
                BaudRateLbl.Visible = False
                BaudRateCmboBx.Visible = False
                NetworkAddrBtn.Visible = False
                AddressLbl.Visible = False
                NetworkAddr.Visible = False
                ' In Ethernet mode the baud box stays hidden but is still reset to its first
                ' entry.
                BaudRateCmboBx.SelectedIndex = 0
            End If

        Catch
        End Try
    End Sub

    Private Sub IPaddressBtn_Click(sender As Object, e As EventArgs) Handles IPaddressBtn.Click

        Dim txt As Short
        txt = MainStartup.DataGridView1.RowCount + 1
        ' The choice uses RowCount + 1, not the current row. A count of 50 rows or more matches no
        ' case and leaves ComPort unchanged.
        Select Case CShort(MainStartup.DataGridView1.RowCount + 1)
            Case 1
                ComPort = MainStartup.AxMbaxp1
            Case 2
                ComPort = MainStartup.AxMbaxp2
            Case 3
                ComPort = MainStartup.AxMbaxp3
            Case 4
                ComPort = MainStartup.AxMbaxp4
            Case 5
                ComPort = MainStartup.AxMbaxp5
            Case 6
                ComPort = MainStartup.AxMbaxp6
            Case 7
                ComPort = MainStartup.AxMbaxp7
            Case 8
                ComPort = MainStartup.AxMbaxp8
            Case 9
                ComPort = MainStartup.AxMbaxp9
            Case 10
                ComPort = MainStartup.AxMbaxp10

            Case 11
                ComPort = MainStartup.AxMbaxp11
            Case 12
                ComPort = MainStartup.AxMbaxp12
            Case 13
                ComPort = MainStartup.AxMbaxp13
            Case 14
                ComPort = MainStartup.AxMbaxp14
            Case 15
                ComPort = MainStartup.AxMbaxp15
            Case 16
                ComPort = MainStartup.AxMbaxp16
            Case 17
                ComPort = MainStartup.AxMbaxp17
            Case 18
                ComPort = MainStartup.AxMbaxp18
            Case 19
                ComPort = MainStartup.AxMbaxp19
            Case 20
                ComPort = MainStartup.AxMbaxp20

            Case 21
                ComPort = MainStartup.AxMbaxp21
            Case 22
                ComPort = MainStartup.AxMbaxp22
            Case 23
                ComPort = MainStartup.AxMbaxp23
            Case 24
                ComPort = MainStartup.AxMbaxp24
            Case 25
                ComPort = MainStartup.AxMbaxp25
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

        ' The keypad display is cleared first. An empty result after the dialog then means nothing
        ' was entered, and the label is left as it was.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Not Keyboard1.Display1.Text = "" Then
            Dim address As IPAddress = Nothing
            Dim isCorrect As Boolean

            ' TryParse alone accepts short forms such as a bare number. Requiring exactly four
            ' dot-separated parts limits input to the full dotted form.
            isCorrect = IPAddress.TryParse(Keyboard1.Display1.Text, address) AndAlso Keyboard1.Display1.Text.Split("."c).Length = 4

            If isCorrect = False Then
                MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                Return
            End If

            ' Only the label changes here. ComPort receives the address when the exit button runs.
            IPLabel.Text = Keyboard1.Display1.Text
        End If

    End Sub
    Private Sub NetworkAddrBtn_Click(sender As Object, e As EventArgs) Handles NetworkAddrBtn.Click
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        If Not Keyboard1.Display1.Text = "" Then
            Dim num As Integer
            Integer.TryParse(Keyboard1.Display1.Text, num)
            ' Bounds are 1 to 247 inclusive. Text that does not parse leaves num at 0 and is
            ' rejected, and so is "300".
            If num < 248 And num > 0 Then
                NetworkAddr.Text = Keyboard1.Display1.Text
            Else
                MessageBox.Show("Network Address must be between 1 and 247")
            End If
        End If
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        ' This local hides the field of the same name. The FileName passed on and used for the XML
        ' path below is this one.
        Dim FileName As String = ""
        Dim txth As Short
        txth = MainStartup.DataGridView1.CurrentRow.Index + 1
        Call SelectForm.Used(txth, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

        ' The connection is closed before its settings change and is opened again further down
        ' with the new values.
        ComPort.CloseConnection()
        If ModbusRTUCkBx.Checked = False Then
            GlobalVariables.IPaddr = IPLabel.Text
            ' An empty label falls back to a default address, so the split below always has text
            ' to work on.
            If IPLabel.Text = "" Then
                IPLabel.Text = "192.168.0.222"
            End If
            ' A string such as "10.0.0" has only three parts. ipArray(3) then throws, and the
            ' catch shows the format message.
            Dim ipArray = IPLabel.Text.Split("."c)
            Try
                ComPort.IPAddr1 = ipArray(0)
                ComPort.IPAddr2 = ipArray(1)
                ComPort.IPAddr3 = ipArray(2)
                ComPort.IPAddr4 = ipArray(3)
                ComPort.ConnectTimeout = 5000
            Catch
                System.Windows.Forms.MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            End Try


            SetupInfoTemp.IPAddress = IPLabel.Text
            ' Ethernet mode always stores network address 1. Only serial mode takes the address
            ' from the form.
            SetupInfoTemp.NetworkAddr = 1
            ' Clears the existence flag for this row's slot. Rows beyond 50 match no case.
            Select Case txth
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
            ' Convert.ToInt16 throws if NetworkAddr holds no number, and this branch has no
            ' handler for that.
            SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)
            ' This prefix is what Load later searches for and strips to restore serial mode.
            SetupInfoTemp.IPAddress = "Slave #: " & NetworkAddr.Text

            ' Index 0 maps to 19200 and any other index to 9600. The port and the saved setup get
            ' the same rate.
            If BaudRateCmboBx.SelectedIndex = 0 Then
                ComPort.BaudRate = MBAXPLib.enumBaud.B19200
                SetupInfoTemp.BaudRate = 19200
            Else
                ComPort.BaudRate = MBAXPLib.enumBaud.B9600
                SetupInfoTemp.BaudRate = 9600
            End If

            ' The frame format is fixed at RTU, no parity, one stop bit and eight data bits. Only
            ' the port, baud rate and address come from the form.
            ComPort.ProtocolMode = MBAXPLib.enumMode.RTU
            ComPort.Parity = MBAXPLib.enumParity.NONE
            ComPort.StopBits = MBAXPLib.enumStopBits.One
            ComPort.DataBits = MBAXPLib.enumBits.Eight

            Try
                Dim converted As Integer
                ' "COM4" becomes 4. With no port selected, SelectedItem is Nothing, the call
                ' throws, and the catch reports the port as not detected.
                If Integer.TryParse(PortCmboBx.SelectedItem.ToString.Replace("COM", ""), converted) Then
                    ComPort.Connection = converted

                    SetupInfoTemp.ComPort = converted
                End If
            Catch
                MessageBox.Show("COM Port not detected")
            End Try
        End If

        ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
        ComPort.OpenConnection()
        ' txt starts at 0, so any nonzero error code after opening is reported. The setup is still
        ' saved afterwards.
        Dim txt As Integer

        If ComPort.GetLastError <> txt Then
            txt = ComPort.GetLastError()
            MessageBox.Show("Connection could not be opened, error " & txt.ToString())
        End If

        If Not Directory.Exists(folderPath) Then Directory.CreateDirectory(folderPath)

        ' The setup is written whether or not the connection opened. The grid updates only when
        ' SaveXML reports success.
        If XmlFileHelper.SaveXML(Path.Combine(folderPath, FileName), SetupInfoTemp, GetType(SetupInfo)) = True Then
            MessageBox.Show("setup saved")
            ' The row is found by SetupInfoTemp.F4TRowNumber, not by the grid's current row.
            MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName
            MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("NetworkAddress").Value = SetupInfoTemp.IPAddress
        End If
        ' A nonzero F4tNumber hides the Ethernet address controls on this form.
        If SetupInfoTemp.F4tNumber <> 0 Then
            Me.IPaddressBtn.Visible = False
            Me.FactoryIPlbl.Visible = False
            Me.IPLabel.Visible = False
            Me.IPAddrLabel.Visible = False
            Me.CommsTitle.Visible = False
        End If
        ' The main screen's refresh button is shown and then clicked after this form closes, so
        ' the main screen reloads with the saved settings.
        MainStartup.RefreshBtn.Visible = True
        Me.Close()
        MainStartup.RefreshBtn.PerformClick()

    End Sub

    Private Sub ModbusRTUCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ModbusRTUCkBx.CheckedChanged
        ' Mirrors the serial part of Load, but also hides the Ethernet address button and labels
        ' and changes the title.
        If ModbusRTUCkBx.Checked = True Then
            SerialTitleLbl.Visible = True
            PCComLbl.Visible = True
            PortCmboBx.Visible = True
            BaudRateLbl.Visible = True
            BaudRateCmboBx.Visible = True
            NetworkAddrBtn.Visible = True
            AddressLbl.Visible = True
            NetworkAddr.Visible = True
            IPLabel.Visible = False
            FactoryIPlbl.Visible = False
            IPaddressBtn.Visible = False
            IPAddrLabel.Visible = False
            CommsTitle.Text = "Configure Serial Communications"
            Dim i As Integer
            myPort = System.IO.Ports.SerialPort.GetPortNames()
            PortCmboBx.Items.Clear()
            For i = 0 To UBound(myPort, 1)
                PortCmboBx.Items.Add(myPort(i))
            Next

            ' As in Load, i equals the port count here, so the first port is preselected only if
            ' one exists.
            If i > 0 Then
                PortCmboBx.Text = PortCmboBx.Items(0)
            End If

            Dim myport1 As String
            myport1 = Convert.ToString(SetupInfoTemp.ComPort)

            myport1 = "COM" + myport1
            Dim txtsearch = PortCmboBx.FindString(myport1)
            PortCmboBx.Text = myport1

            ' Shows the saved baud rate, or the first entry when none is stored.
            If SetupInfoTemp.BaudRate <> 0 Then
                BaudRateCmboBx.Text = SetupInfoTemp.BaudRate
            Else
                BaudRateCmboBx.SelectedIndex = 0
            End If
        Else
            ' Unchecking shows the Ethernet controls again. The serial values stay in their boxes
            ' but are ignored by the exit button.
            SerialTitleLbl.Visible = False
            PCComLbl.Visible = False
            PortCmboBx.Visible = False
            BaudRateLbl.Visible = False
            BaudRateCmboBx.Visible = False
            NetworkAddrBtn.Visible = False
            AddressLbl.Visible = False
            NetworkAddr.Visible = False
            IPLabel.Visible = True
            FactoryIPlbl.Visible = True
            IPaddressBtn.Visible = True
            IPAddrLabel.Visible = True
            CommsTitle.Text = "Configure Ethernet Communications"
        End If
    End Sub

End Class
