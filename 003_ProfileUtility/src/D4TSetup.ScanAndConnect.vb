' Finds D4T controllers on the network and opens a Modbus TCP connection to one chosen by the
' user. PopulateIPAddresses copies up to six addresses from ScannedArray into the IP labels. Each
' D4TScanTimer tick picks the lowest free settings-file number and scans every distinct visible
' label address through D4TScanIP. It then shows the discovered list or a not-found message. A
' list selection or a keyboard-entered address is checked against MainStartup's grid for
' duplicates and passed to CheckF4TConnection, which stops the timer and moves to tab 1 on
' success. The flags ScanErrorFlag, ListBoxFlag and IPfoundFlag carry state between these
' handlers, and the timer runs only while the "Communications" tab is selected.
Partial Public Class D4TSetup
    Inherits System.Windows.Forms.Form

    ' True if way to determine which box to add IPLabels to.

    Private Sub D4TScanTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D4TScanTimer.Tick
        ' The Catch below is empty, so any exception in a tick ends that tick without a message.
        ' The timer keeps firing and the next tick starts the whole sequence again.
        Try
            Dim Startad As String
            Dim IPString() As String
            Dim SettingsFileName As String
            Dim ThumbsUpFileName As String
            Dim NewId As Short
            Dim FileExistsFlag As Boolean
            Dim ApplicationSettingsDir As String
            Dim TotalD4TCnt As Short

            Startad = "0"
            IPString = New String(6) {}


            ' Parse the dot from IP Address 
            IPString = Startad.Split(".")

            SettingsFileName = ""
            TotalD4TCnt = MainStartup.DataGridView1.RowCount + 1

            ' NewId starts at the grid row count plus one and keeps that value only if all 50
            ' settings files exist. For example, with 3 rows and every file present NewId is 4. If
            ' SettingsF4T2.XML is missing, NewId becomes 2.
            NewId = MainStartup.DataGridView1.RowCount + 1
            FileExistsFlag = False
            ' The settings files sit in ProcessView\Settings under the all-users application data
            ' folder, so every Windows user on the PC sees the same set of numbers.
            ApplicationSettingsDir = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' In this chain FileExistsFlag turns True once a missing file, meaning a free number,
            ' is found. AndAlso then skips every later File.Exists call, so the lowest missing
            ' number from 1 to 50 wins.
            If System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T1.XML") = False Then
                NewId = 1
                FileExistsFlag = True
            End If

            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T2.XML") = False Then
                NewId = 2
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T3.XML") = False Then
                NewId = 3
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T4.XML") = False Then
                NewId = 4
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T5.XML") = False Then
                NewId = 5
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T6.XML") = False Then
                NewId = 6
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T7.XML") = False Then
                NewId = 7
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T8.XML") = False Then
                NewId = 8
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T9.XML") = False Then
                NewId = 9
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T10.XML") = False Then
                NewId = 10
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T11.XML") = False Then
                NewId = 11
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T12.XML") = False Then
                NewId = 12
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T13.XML") = False Then
                NewId = 13
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T14.XML") = False Then
                NewId = 14
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T15.XML") = False Then
                NewId = 15
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T16.XML") = False Then
                NewId = 16
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T17.XML") = False Then
                NewId = 17
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T18.XML") = False Then
                NewId = 18
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T19.XML") = False Then
                NewId = 19
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T20.XML") = False Then
                NewId = 20
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T21.XML") = False Then
                NewId = 21
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T22.XML") = False Then
                NewId = 22
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T23.XML") = False Then
                NewId = 23
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T24.XML") = False Then
                NewId = 24
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T25.XML") = False Then
                NewId = 25
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T26.XML") = False Then
                NewId = 26
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T27.XML") = False Then
                NewId = 27
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T28.XML") = False Then
                NewId = 28
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T29.XML") = False Then
                NewId = 29
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T30.XML") = False Then
                NewId = 30
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T31.XML") = False Then
                NewId = 31
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T32.XML") = False Then
                NewId = 32
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T33.XML") = False Then
                NewId = 33
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T34.XML") = False Then
                NewId = 34
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T35.XML") = False Then
                NewId = 35
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T36.XML") = False Then
                NewId = 36
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T37.XML") = False Then
                NewId = 37
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T38.XML") = False Then
                NewId = 38
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T39.XML") = False Then
                NewId = 39
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T40.XML") = False Then
                NewId = 40
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T41.XML") = False Then
                NewId = 41
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T42.XML") = False Then
                NewId = 42
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T43.XML") = False Then
                NewId = 43
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T44.XML") = False Then
                NewId = 44
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T45.XML") = False Then
                NewId = 45
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T46.XML") = False Then
                NewId = 46
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T47.XML") = False Then
                NewId = 47
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T48.XML") = False Then
                NewId = 48
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T49.XML") = False Then
                NewId = 49
                FileExistsFlag = True
            End If
            If FileExistsFlag = False AndAlso System.IO.File.Exists(ApplicationSettingsDir + "\SettingsF4T50.XML") = False Then
                NewId = 50
                FileExistsFlag = True
            End If
            ' The flag is reset after the search and is not read again in this tick.
            FileExistsFlag = False
            Dim Uut As String
            Uut = CStr(NewId)
            ' Uut carries the chosen number as text into SelectForm.Used, together with the
            ' form-level setting objects and an empty SettingsFileName.
            SelectForm.Used(Uut, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, SettingsFileName, Tune, DataLogSetup, Limit,
                                    ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor,
                                    SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables,
                                    Analog, Database, ReportSettingsTemp, Tolerance, PidSets)


            ' NewId is re-read from Uut after the call, so whatever Uut holds then becomes the ID.
            ' A non-numeric value makes CShort throw, and the empty Catch ends the tick.
            NewId = CShort(Uut)

            ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")

            ' The first label's address is always scanned when it is visible. ScanLbl1 is shown
            ' here so the result text set further down can be seen.
            If IPLbl1.Visible Then        ' Ver 4.4.19
                ScanLbl1.Visible = True
                D4TScanIP.Adresses(IPLbl1.Text)

            End If

            If IPlbl2.Visible Then
                ' An address is scanned only if IPEqual1 reports it differs from every earlier
                ' label. The comparisons use each earlier label's Text whether or not that label
                ' is visible.
                If IPEqual1(IPLbl1.Text, IPlbl2.Text) = False Then
                    D4TScanIP.Adresses(IPlbl2.Text)

                End If
            End If
            If IPLbl3.Visible Then
                If IPEqual1(IPLbl1.Text, IPLbl3.Text) = False And IPEqual1(IPlbl2.Text, IPLbl3.Text) = False Then
                    D4TScanIP.Adresses(IPLbl3.Text)

                End If
            End If
            If IPLbl4.Visible Then
                If IPEqual1(IPLbl1.Text, IPLbl4.Text) = False And IPEqual1(IPlbl2.Text, IPLbl4.Text) = False And IPEqual1(IPLbl3.Text, IPLbl4.Text) = False Then
                    D4TScanIP.Adresses(IPLbl4.Text)

                End If
                ' The progress bar is set to 40 only when a fourth label is visible. It is hidden
                ' again below once results are shown.
                ScanProgressBar.Value = 40
            End If
            If IPLbl5.Visible Then
                If IPEqual1(IPLbl1.Text, IPLbl5.Text) = False And IPEqual1(IPlbl2.Text, IPLbl5.Text) = False And IPEqual1(IPLbl3.Text, IPLbl5.Text) = False And IPEqual1(IPLbl4.Text, IPLbl5.Text) = False Then
                    D4TScanIP.Adresses(IPLbl5.Text)

                End If
            End If

            If IPLbl6.Visible Then
                If IPEqual1(IPLbl1.Text, IPLbl6.Text) = False And IPEqual1(IPlbl2.Text, IPLbl6.Text) = False And IPEqual1(IPLbl3.Text, IPLbl6.Text) = False And IPEqual1(IPLbl4.Text, IPLbl6.Text) = False And IPEqual1(IPLbl5.Text, IPLbl6.Text) = False Then
                    D4TScanIP.Adresses(IPLbl6.Text)

                End If
            End If
            ' Results are shown only when at least one label is visible. With none visible, the
            ' scan label, list box and progress bar keep whatever state they had.
            If IPLbl1.Visible = True Or IPlbl2.Visible = True Or IPLbl3.Visible = True Or IPLbl4.Visible = True Or IPLbl5.Visible = True Or IPLbl6.Visible = True Then
                ScanProgressBar.Visible = False
                If IPfoundFlag = True Then
                    ScanLbl1.ForeColor = Color.Green
                    IPAddressLstBx.Visible = True
                    ' ListBoxFlag is set before SelectedIndex is assigned because
                    ' IPAddressLstBx_SelectedIndexChanged ignores selections while the flag is
                    ' False.
                    ListBoxFlag = True
                    If IPAddressLstBx.Items.Count = 1 Then
                        ' With exactly one entry the item is selected automatically, which raises
                        ' SelectedIndexChanged and starts the duplicate check and connection
                        ' attempt. WinForms raises the event only when the index actually changes,
                        ' so a list already at 0 on a later tick does not reconnect.
                        IPAddressLstBx.SelectedIndex = 0
                        ScanLbl1.Text = "D4T Discovered On Network:"
                    Else
                        ' With several entries nothing is selected. The change handler ignores
                        ' index -1, so nothing connects until the user clicks an address.
                        IPAddressLstBx.SelectedIndex = -1
                        ScanLbl1.Text = "Multiple D4T's Discovered" + Chr(13) + Chr(10) + "Choose a D4T to Add:"
                    End If
                Else
                    ' In the not-found branch the list and the connect indicators are hidden so no
                    ' earlier success icon stays on screen.
                    IPAddressLstBx.Visible = False
                    ScanLbl1.Text = "No D4T IP Addresses found!"
                    ScanLbl1.ForeColor = Color.Red
                    ThumbsUpPxBx.Visible = False
                    ConnectLbl.Visible = False
                End If
            End If

        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Copies the scanned addresses into IPLbl1 to IPLbl6 in order and shows exactly as many labels
    ''' as there are addresses, up to six. The timer tick relies on each label's Visible state to
    ''' decide what to scan.
    ''' </summary>
    Public Sub PopulateIPAddresses()
        ' Once ScanErrorFlag is True this method does nothing. IPaddressBtn_Click then restarts
        ' the scan timer instead of calling here.
        If Not ScanErrorFlag Then    '  didn't see a scan problem proceed with the population of the IP Address
            Try
                ' Fill remaining labels if they are available in the array.
                Dim ArrayLength As Integer

                ArrayLength = ScannedArray.Length      ' Check how many D4Ts were found.

                ' Six labels are the limit. The Case Else branch shows only elements 0 to 5, so
                ' with 8 addresses elements 6 and 7 are never shown or scanned.
                Select Case ScannedArray.Length
                    ' An empty array hides all six labels, so the tick's result block is skipped.
                    Case 0
                        IPLbl1.Visible = False
                        IPlbl2.Visible = False
                        IPLbl3.Visible = False
                        IPLbl4.Visible = False
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False

                    Case 1
                        IPLbl1.Visible = True
                        IPlbl2.Visible = False
                        IPLbl3.Visible = False
                        IPLbl4.Visible = False
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False
                        IPLbl1.Text = ScannedArray(0).ToString

                    Case 2
                        IPLbl1.Visible = True
                        IPlbl2.Visible = True
                        IPLbl3.Visible = False
                        IPLbl4.Visible = False
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False
                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Text = ScannedArray(1).ToString

                    Case 3
                        IPLbl1.Visible = True
                        IPlbl2.Visible = True
                        IPLbl3.Visible = True
                        IPLbl4.Visible = False
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False
                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Text = ScannedArray(1).ToString
                        IPLbl3.Text = ScannedArray(2).ToString

                    Case 4
                        IPLbl1.Visible = True
                        IPlbl2.Visible = True
                        IPLbl3.Visible = True
                        IPLbl4.Visible = True
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False
                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Text = ScannedArray(1).ToString
                        IPLbl3.Text = ScannedArray(2).ToString
                        IPLbl4.Text = ScannedArray(3).ToString

                    Case 5
                        IPLbl1.Visible = True
                        IPlbl2.Visible = True
                        IPLbl3.Visible = True
                        IPLbl4.Visible = True
                        IPLbl5.Visible = True
                        IPLbl6.Visible = False
                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Text = ScannedArray(1).ToString
                        IPLbl3.Text = ScannedArray(2).ToString
                        IPLbl4.Text = ScannedArray(3).ToString
                        IPLbl5.Text = ScannedArray(4).ToString

                    Case 6
                        IPLbl1.Visible = True
                        IPlbl2.Visible = True
                        IPLbl3.Visible = True
                        IPLbl4.Visible = True
                        IPLbl5.Visible = True
                        IPLbl6.Visible = True

                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Text = ScannedArray(1).ToString
                        IPLbl3.Text = ScannedArray(2).ToString
                        IPLbl4.Text = ScannedArray(3).ToString
                        IPLbl5.Text = ScannedArray(4).ToString
                        IPLbl6.Text = ScannedArray(5).ToString

                    Case Else  'more than 6

                        IPLbl1.Visible = True
                        IPLbl1.Text = ScannedArray(0).ToString
                        IPlbl2.Visible = True
                        IPlbl2.Text = ScannedArray(1).ToString
                        IPLbl3.Visible = True
                        IPLbl3.Text = ScannedArray(2).ToString
                        IPLbl4.Visible = True
                        IPLbl4.Text = ScannedArray(3).ToString
                        IPLbl5.Visible = True
                        IPLbl5.Text = ScannedArray(4).ToString
                        IPLbl6.Visible = True
                        IPLbl6.Text = ScannedArray(5).ToString

                End Select

                'Display IP addresses and Manual entry button
                IpInfoLbl.Visible = True
            Catch ex As Exception
                ' Any exception, such as ScannedArray being Nothing when Length is read, hides the
                ' whole IP selection area and sets ScanErrorFlag. Later calls therefore return at
                ' once.
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
                ScanErrorFlag = True
            End Try
        End If  'Scan Error is false

    End Sub
    Public Function CheckIPAddress(ByVal index As Integer)
        Dim count As Integer = 0
        Dim AddrMatchFlag As Boolean = False
        Dim CheckArr() As Object
        Dim ControllerArr() As Object
        ' Each address must have at least three dot-separated parts, or the comparison loop throws
        ' IndexOutOfRangeException to the caller.
        CheckArr = ScannedArray(index).Split(".")
        ControllerArr = IPLabel.Text.Split(".")

        ' The loop exits at the first mismatching part, so AddrMatchFlag is True after the loop
        ' only if all three parts matched.
        For count = 0 To 2
            If CheckArr(count) = ControllerArr(count) Then
                AddrMatchFlag = True
            Else
                AddrMatchFlag = False
            End If

            If AddrMatchFlag = False Then
                Exit For
            End If
        Next
        Return AddrMatchFlag
    End Function
    'Update the IPAddress Property of the D4T for Modbus TCP Port
    Private Sub CheckF4TConnection(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal IPAddress1 As String)
        Try

            Dim cnt As Integer
            Dim IPAddr As String()
            ' The text must split into at least four numeric parts. A shorter split or a
            ' non-numeric part makes CShort or the indexing throw, and the Catch below shows the
            ' message and stack trace.
            IPAddr = IPAddress1.Split(".")              ' parse the  string
            ComPort.IPAddr1 = CShort(IPAddr(0))
            ComPort.IPAddr2 = CShort(IPAddr(1))         ' store the parsed result in the com port setting
            ComPort.IPAddr3 = CShort(IPAddr(2))
            ComPort.IPAddr4 = CShort(IPAddr(3))
            ComPort.ConnectTimeout = 5000
            ComPort.Connection = CType(0, MBAXPLib.enumConnection)
            ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")

            ' OpenConnection is called only when the port is not already open. If it is open, the
            ' IsConnected test below is True at once and the success branch runs.
            If ComPort.IsConnected = False Then
                cnt = ComPort.OpenConnection()
            End If

            If ComPort.IsConnected = True Then

                ThumbsUpPxBx.Visible = True
                ConnectLbl.Visible = True
                ConnectLbl.ForeColor = Color.Green
                ConnectLbl.Font = New Font("Arial", 16, FontStyle.Bold)
                ConnectLbl.Text = "Ethernet Port" + Chr(13) + Chr(10) + "Opened!"
                IPLabel.Text = IPAddress1
                IPAddrLbl.Text = "IP Address: " + IPAddress1
                ' The timer is stopped so later ticks do not rescan or auto-select another list
                ' entry after a connection exists.
                D4TScanTimer.Enabled = False
                ' Selecting tab 1 raises SetupTab_SelectedIndexChanged immediately. That handler
                ' keeps the timer off unless the tab is named "Communications" and runs
                ' D4TInitConfig.TabPage while FirstTimeFlag is False.
                SetupTab.SelectedIndex = 1
                Dim index As Integer = IPAddressLstBx.SelectedIndex
                ' When nothing is selected, the last list entry is used as the connected device.
                ' Assigning SelectedIndex here raises IPAddressLstBx_SelectedIndexChanged, which
                ' acts only when ListBoxFlag is True.
                If index = -1 Then
                    index = IPAddressLstBx.Items.Count - 1
                    IPAddressLstBx.SelectedIndex = index
                End If
                Dim n1 As Integer
                n1 = IPAddressLstBx.Items.Item(index).IndexOf(" ")      ' Check for a space character
                If n1 <> -1 Then
                    NameTxtBx.Text = IPAddressLstBx.Items.Item(index).ToString.Substring(n1 + 1, IPAddressLstBx.Items.Item(index).ToString.Length - (n1 + 1))
                    ' Null characters are removed so they do not appear in the name box.
                    NameTxtBx.Text = NameTxtBx.Text.Replace(vbNullChar, "")

                Else
                    ' Entries without a space, such as addresses typed on the keyboard, get the
                    ' default name.
                    NameTxtBx.Text = "D4T Name"
                End If
                MessageBox.Show("Connection Successful!, you will now be switched to the Sensor Setup Screen." +
                                "Please make sure that all sensors being used in your application are enabled and check that the units assigned for each sensor is correct or change the units if custom")

            Else
                ThumbsUpPxBx.Visible = False
                ConnectLbl.Visible = False
                Dim cnterror As Integer
                ' GetLastError supplies the control's error code, which is shown at the end of the
                ' failure message.
                cnterror = ComPort.GetLastError
                MessageBox.Show("Connection Unsuccessful! Make sure your PC and the D4T are on the same Network Subnet Address" +
                               "Make sure that the Modbus TCP Enable is set to Yes and Modbus Word Order is set to  Low High under the Settings\Network\Ethernet Menu " +
                               " Please read the help file Section: Getting Started   Error Code:" + cnterror.ToString)
                ' The timer is also stopped on failure. It restarts only when IPaddressBtn_Click's
                ' paths enable it or the Communications tab is selected again.
                D4TScanTimer.Enabled = False

            End If

        Catch ex As Exception
            MessageBox.Show("Exception 7: " & ex.Message)
            MessageBox.Show("Stack Trace 7: " & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    Private Sub IPAddressLstBx_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPAddressLstBx.SelectedIndexChanged
        Dim DupAddressFlag As Boolean
        Dim t1 As String
        ' The handler acts only after a scan has filled the list (ListBoxFlag) and only when a
        ' real item is selected. SelectedIndex -1, set for multiple results, is ignored.
        If ListBoxFlag = True And IPAddressLstBx.SelectedIndex <> -1 Then           ' do this only if you have a listbox and you woud like to parse a choice from the list box
            t1 = ""                                                            ' have choosen an item something other than 'None"
            t1 = IPAddressLstBx.SelectedItem.ToString               ' get the string from the list box
            Dim n1 As Integer
            n1 = t1.IndexOf(" ")      ' Check for a space character
            If n1 <> -1 Then
                t1 = t1.Substring(0, n1)
            End If
            DupAddressFlag = False
            For j As Integer = 0 To (MainStartup.DataGridView1.Rows.Count - 1)
                If t1 = MainStartup.DataGridView1.Rows(j).Cells("NetworkAddress").Value.ToString Then
                    MessageBox.Show("Duplicate IP Address Selected that is already installed!  Select a different one!")
                    DupAddressFlag = True
                    Exit For
                End If

            Next
            If DupAddressFlag = False Then
                ' A connection is attempted only when no installed row matched.
                CheckF4TConnection(ComPort, t1)
            End If
        End If

    End Sub
    Private Sub IPaddressBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IPaddressBtn.Click

        ' The outer Catch is empty, so any exception after the dialog closes ends the click
        ' without a message.
        Try
            Dim maxrows2 As Short
            Dim ArrayLength As Integer
            maxrows2 = MainStartup.DataGridView1.RowCount()

            Dim MaxId2 As Short
            MaxId2 = MainStartup.DataGridView1.RowCount()

            ' The display is cleared so an earlier entry is not read back if the user closes the
            ' keyboard without typing.
            Keyboard1.Display1.Text = ""
            ' The timer is stopped first because the modal dialog still pumps messages and ticks
            ' would otherwise run while the user types.
            D4TScanTimer.Enabled = False
            Keyboard1.ShowDialog()

            If Keyboard1.Display1.Text <> "" Then                                     ' Stop from blowing up with an empty entry
                Dim addr As System.Net.IPAddress = Nothing
                ' TryParse also accepts forms like "10.1" or IPv6 text, which split into fewer
                ' than four parts. Those are refused before any part is written: the inner Catch
                ' shows the format message and the scan timer restarts.
                If (System.Net.IPAddress.TryParse(Keyboard1.Display1.Text, addr) = False) Then
                    MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                Else


                    Dim IPAddr As String()
                    IPAddr = Keyboard1.Display1.Text.Split(".")              ' parse the  string
                    Try
                        ' This length check guarantees four parts before any ComPort address field
                        ' is written. IPAddress.TryParse has already limited four-part input to
                        ' values 0 to 255, so CShort cannot overflow here.
                        If IPAddr.Length <> 4 Then Throw New FormatException()
                        ComPort.IPAddr1 = CShort(IPAddr(0))
                        ComPort.IPAddr2 = CShort(IPAddr(1))         ' store the parsed result in the com port setting
                        ComPort.IPAddr3 = CShort(IPAddr(2))
                        ComPort.IPAddr4 = CShort(IPAddr(3))
                        Dim cn As String
                        IPLabel.Text = Keyboard1.Display1.Text
                        ' The typed address is added as a new list entry and selected. If
                        ' ListBoxFlag is True, the selection raises
                        ' IPAddressLstBx_SelectedIndexChanged, which runs its own duplicate check
                        ' and connection attempt.
                        IPAddressLstBx.Items.Add(Keyboard1.Display1.Text)
                        IPAddressLstBx.SelectedIndex = IPAddressLstBx.Items.Count - 1           ' highlight the last list box entry which should be new entry
                        If ScanErrorFlag = False Then
                            ' The labels are refreshed from ScannedArray; the typed address is not
                            ' added to them.
                            PopulateIPAddresses()
                        End If
                        cn = My.Computer.Name
                        ' The note label is changed to show this PC's name above the address list.
                        IPNoteLbl.Text = cn & Chr(13) & Chr(10) & "List of IP Addresses" & Chr(13) & Chr(10) & "on this PC:"

                        Dim DupFound As Boolean = False
                        ' The duplicate test repeats the list handler's exact-text comparison
                        ' against the NetworkAddress column.
                        For j As Integer = 0 To (MainStartup.DataGridView1.Rows.Count - 1)
                            If Keyboard1.Display1.Text = MainStartup.DataGridView1.Rows(j).Cells("NetworkAddress").Value.ToString Then
                                DupFound = True
                                Exit For
                            End If
                        Next
                        If DupFound Then
                            ' When ListBoxFlag is True, the selection above has already shown the
                            ' duplicate message through the list handler. This message covers only
                            ' the case where that handler did nothing.
                            If ListBoxFlag = False Then
                                MessageBox.Show("Duplicate IP Address Selected that is already installed!  Select a different one!")
                            End If
                        Else
                            ' CheckF4TConnection rewrites the same four address fields and then
                            ' opens the port.
                            CheckF4TConnection(ComPort, Keyboard1.Display1.Text)
                        End If
                        ' The list is hidden after manual entry whether or not the connection
                        ' worked.
                        IPAddressLstBx.Visible = False
                    Catch


                        ' Any failure from splitting, converting or connecting lands here. The
                        ' scan timer is re-enabled so discovery resumes.
                        MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                        D4TScanTimer.Enabled = True
                    End Try

                End If

            End If

            ' This step runs even when the dialog returned nothing. It refreshes the labels, or
            ' restarts the timer when a scan error has disabled PopulateIPAddresses.
            If ScanErrorFlag = False Then     'IPAddress button clicked for paticular reason 
                PopulateIPAddresses()
            Else
                D4TScanTimer.Enabled = True    'Initiate scan-loop refresh to catch exeption errors by scan of all addresses 
            End If


        Catch ex As Exception

        End Try


    End Sub

    'Checks the active setup tab page and if on the Communicatin tab, start the D4TScanTimer
    Private Sub SetupTab_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetupTab.SelectedIndexChanged
        Dim i As Integer = SetupTab.SelectedIndex   'Active setup tab
        Dim b As Boolean

        If SetupTab.SelectedTab IsNot Nothing Then
            ' The tab is matched by its caption text, so the timer runs only while the tab titled
            ' "Communications" is active. Any other tab stops it.
            Select Case SetupTab.SelectedTab.Text
                Case "Communications"
                    D4TScanTimer.Enabled = True      'Start Scan-Loop-Timer and IPAddress With Keyboard button
                Case Else
                    D4TScanTimer.Enabled = False     'Stop Scan-Loop-Timer and IPAddress with Keyboard button
            End Select
        End If

        ' D4TInitConfig.TabPage runs each time tab index 1 is selected while FirstTimeFlag is
        ' False, including when CheckF4TConnection switches tabs after a successful connection.
        If SetupTab.SelectedIndex = 1 Then
            If FirstTimeFlag = False Then
                D4TInitConfig.TabPage(ControlMain, Me, ComPort)
            Else
                FirstTimeFlag = True
            End If
        End If

    End Sub

End Class
