' Prepares the PM_Setup form when it loads and fills in its display of local addresses. The Load
' handler rescales the form when needed, hides it, filters IParray into ScannedArray, lists the
' serial ports, sets default selections, builds the RUI list from MainStartup.DataGridView1 with
' matching entries in CommsArray, and then shows the form. PopulateIPAddresses reads ScannedArray,
' so that array must be filled first, and it colours each label through CheckIPAddress, which
' compares against IPLabel. ScanErrorFlag is shared state: once it is True, PopulateIPAddresses
' does nothing. LocalIPs gathers addresses from the network interfaces on its own.
Imports System.IO
Imports System.IO.Ports 'For COM Log and auto detection of available COM Ports

Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form





    Private Sub PM_Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any exception not caught by an inner Try lands in the Catch at the end. That ends the
        ' load early, reports the message and still calls MyBase.Show so the form appears. Index settings
        ' such as SelectedIndex = 0 or 1 throw when the list has too few items.
        Try

            'VERSION CHECK
            'get the system information
            Dim MyOsVersion = Environment.OSVersion.Version
            ' And binds tighter than Or, so this reads (Major = 6 And Minor = 1) Or DisplayScale.
            ' Rescaling happens only when the OS is not version 6.1 and DisplayScale is False.
            If Not (MyOsVersion.Major = 6 And MyOsVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then 'win 7 check

                Dim MyScale As Single = 0

                'SCALING 'new dynamic resize code
                If MainStartup.widthScale > 1 Then 'Higher resolution correction
                    ' Example: with widthScale 1.25 and TestScale other than 1.5, MyScale is 0.75,
                    ' so an 800 pixel wide form becomes 800 * 1.25 * 0.75 = 750.
                    If MainStartup.TestScale = 1.5 Then
                        MyScale = 1
                    Else
                        MyScale = 0.75
                    End If
                Else 'converted scale for changing to small font
                    MyScale = 1
                End If


                ' The controls are collected before the resize that uses them. The old width and
                ' height are passed in before Me.Size is replaced on the last line of this block.
                rs.FindAllControls(Me)

                Dim theSize As Size = New Size(Me.Size.Width * MainStartup.widthScale * MyScale,
                            Me.Height * MainStartup.heightScale * MyScale)

                rs.ResizeAllControls(Me, Me.Width, Me.Height, theSize)

                ' The group box is collected and resized in a separate pass, using the fixed
                ' dimensions given here.
                rs.FindAllControls(IPLabelGrpBx)
                rs.ResizeAllGroupBoxControls(IPLabelGrpBx, 133, 143)

                Me.Size = theSize
            End If




            Me.TopMost = True  'force on top

            ' The form stays hidden while its controls are set up. MyBase.Show at the end of the
            ' handler makes it visible again.
            Me.Hide()


            Dim MyPingStatus As Integer
            MyPingStatus = MainStartup.AxMbaxp2.IsConnected()

            ' With scanning disabled, every scan control is hidden. ScanErrorFlag is set True so
            ' that PopulateIPAddresses skips all of its work.
            If MainStartup.ScanEnabled = False Then
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanBtn.Visible = False
                ScanProgressBar1.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False

                ScanErrorFlag = True 'Scan_IP wont run

            Else
                ScanErrorFlag = False
            End If


            ' The RUI controls start hidden.
            OffsetLbl.Visible = False
            OffsetLstBx.Visible = False
            RuiNameLbl.Visible = False
            RuiNameLstBx.Visible = False
            RUIInfoLbl.Visible = False

            Try

                Dim MyIPIndex As Integer = 0
                Dim MyArrayIndex As Integer = 0

                For MyIPIndex = 0 To IParray.Length - 1
                    If IParray(MyIPIndex).IndexOf(":") <> -1 Then
                        IParray(MyIPIndex) = "" 'delete entry
                    Else
                        ReDim Preserve ScannedArray(MyArrayIndex)
                        ScannedArray(MyArrayIndex) = IParray(MyIPIndex)
                        MyArrayIndex = MyArrayIndex + 1
                    End If
                Next

                myPort = IO.Ports.SerialPort.GetPortNames() 'Get & Display Computer's Com Ports

                Dim Index As Integer
                ' When the loop finishes, Index is UBound + 1, which equals the port count. With
                ' no ports, UBound is -1, the loop body never runs and Index stays 0. The check
                ' below then shows the first port only when at least one exists.
                For Index = 0 To UBound(myPort, 1)
                    PortCmboBx.Items.Add(myPort(Index))
                Next

                If Index > 0 Then
                    PortCmboBx.Text = PortCmboBx.Items.Item(0)
                End If

            Catch ex As Exception
                MessageBox.Show("Exception 1: " & ex.Message)
                MessageBox.Show("Stack Trace 1: " & vbCrLf & ex.StackTrace)
            End Try

            'Default settings to speed up app (ComboBox IDs might change) 
            BaudRateCmboBx.SelectedItem = "19200" '19200 
            LoopCmboBx1.SelectedIndex = 0 '5-7
            LoopCmboBx2.SelectedIndex = 0 '5-7




            ' The serial settings have been filled in above but start hidden.
            SerialTitleLbl.Visible = False
            PCComLbl.Visible = False
            PortCmboBx.Visible = False
            BaudRateLbl.Visible = False
            BaudRateCmboBx.Visible = False
            NetworkAddrBtn.Visible = False
            AddressLbl.Visible = False
            NetworkAddr.Visible = False

            InputScaleCmBx.SelectedIndex = 1

            Dim ComputerIP As String
            Try
                Dim host As System.Net.IPHostEntry
                ' Each IPv4 entry overwrites the previous one, so the last IPv4 address in the
                ' host list is the one kept. A failure here is reported and loading continues.
                host = System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName())
                For Each ip As System.Net.IPAddress In host.AddressList
                    If ip.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                        ComputerIP = ip.ToString()
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("Exception 2: " & ex.Message)
                MessageBox.Show("Stack Trace 2: " & vbCrLf & ex.StackTrace)
            End Try

            'GET COMPUTER NAME
            Dim MyComputerName As String
            MyComputerName = My.Computer.Name

            Try
                Call PopulateIPAddresses()
            Catch ex As Exception
                MessageBox.Show("Exception 3: " & ex.Message)
                MessageBox.Show("Stack Trace 3: " & vbCrLf & ex.StackTrace)
            End Try

            IPNoteLbl.Text = MyComputerName & vbCrLf & "List of IP Addresses" & vbCrLf & "on this PC:"
            ' Sensor 1 starts as YES with its loop box shown. Sensor 2 starts as NO with its loop
            ' box hidden, and limit 1 starts as NO.
            SensorPresentBtn1.Text = "YES"
            LoopCmboBx1.Visible = True
            SensorPresentBtn2.Text = "NO"
            LoopCmboBx2.Visible = False
            LimitBtn1.Text = "NO"

            Dim MyIndex As Integer
            Dim MyRuiDbIndex As Integer

            MyIndex = 0 'reset to zero
            MyRuiDbIndex = 0 'reset to zero
            ' Only rows whose NetworkAddress contains "RUI" go into RuiNameLstBx. A row whose cell
            ' holds no value throws at ToString, and the outer Catch handles it.
            For MyIndex = 0 To MainStartup.DataGridView1.Rows.Count - 1
                If MainStartup.DataGridView1.Rows(MyIndex).Cells("NetworkAddress").Value.ToString.Contains("RUI") = True Then

                    'CHECK TO MAKE SURE NO DUPLICATES IN THE LIST OF RUI NETWORK ADDRESSES GO IN
                    Dim DuplicateFound As Boolean = False
                    Dim DuplicateIndex As Integer = 0
                    ' The current row is compared with every earlier row, not only the RUI rows.
                    ' The first occurrence of an address is kept and later copies are skipped.
                    For DuplicateIndex = 0 To MyIndex - 1
                        If MainStartup.DataGridView1.Rows(DuplicateIndex).Cells("NetworkAddress").Value = _
                            MainStartup.DataGridView1.Rows(MyIndex).Cells("NetworkAddress").Value Then
                            DuplicateFound = True
                            Exit For
                        End If
                    Next
                    If DuplicateFound = True Then
                        Continue For 'Skip adding this duplicate to the dropdown list
                    End If

                    RuiNameLstBx.Items.Add(MainStartup.DataGridView1.Rows(MyIndex).Cells("NetworkAddress").Value.ToString)

                    ' The grid row index picks SetupInfo1 through SetupInfo8, and MyRuiDbIndex is
                    ' the item's position in RuiNameLstBx. CommsArray(k) therefore holds the port
                    ' for list item k. Rows past index 7 are listed but get no CommsArray entry,
                    ' and later entries then no longer line up with the list.
                    Select Case MyIndex
                        Case 0
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo1.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 1
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo2.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 2
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo3.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 3
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo4.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 4
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo5.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 5
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo6.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 6
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo7.ComPortNumber
                            MyRuiDbIndex += 1
                        Case 7
                            CommsArray(MyRuiDbIndex) = MainStartup.SetupInfo8.ComPortNumber
                            MyRuiDbIndex += 1
                    End Select

                End If
            Next

            ' "Add New RUI" is always the last item, after every RUI address.
            RuiNameLstBx.Items.Add("Add New RUI")

            ' Setting Checked to False and then True makes CheckedChanged fire even if the box was
            ' already checked.
            ModbusRTUCkBx.Checked = False
            ModbusRTUCkBx.Checked = True

            Try
                Dim SettingsFolderPath As String = _
                      Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), _
                      "ProcessView\Settings") 'Common folder on ALL users
                Dim FW_File As String = SettingsFolderPath & "\SettingsF4TM.XML"

                ' MenuMgrTemp takes MainStartup.Menus only when the settings file exists in the
                ' common application data folder. Otherwise it keeps its current value.
                If File.Exists(FW_File) = True Then

                    MenuMgrTemp = MainStartup.Menus

                End If

            Catch ex As Exception
                MessageBox.Show("Exception 4: " & ex.Message)
                MessageBox.Show("Stack Trace 4: " & vbCrLf & ex.StackTrace)
            End Try

            ScanLbl1.Visible = False
            ConnectLbl.Visible = False
            IPAddressLstBx.Visible = False


            Try
                ' A failure to show the form gets its own generic message rather than reaching the
                ' outer Catch.
                MyBase.Show()
            Catch
                MessageBox.Show("Last Exception!")
            End Try

        Catch ex As Exception
            ' An error that reaches here skips the rest of the setup. The form is still shown with
            ' whatever was set before the error.
            MessageBox.Show("Exception 5: " & ex.Message)
            MyBase.Show()
        End Try

    End Sub

    ''' <summary>
    ''' Shows up to six ScannedArray entries in IPLbl1 to IPLbl6, then colours each label green or
    ''' red through CheckIPAddress. Any exception hides the scan controls and sets ScanErrorFlag
    ''' True, so later calls do nothing.
    ''' </summary>
    Public Sub PopulateIPAddresses()
        If ScanErrorFlag = False Then 'Scan enabled
            Try

                Dim MyScannedArrayIndex As Integer = ScannedArray.Length

                'Fill in display with data
                Select Case ScannedArray.Length
                    ' Each case makes visible exactly as many labels as there are entries and
                    ' fills them in order.
                    Case 0 'No F4TMs found
                        IPLbl1.Visible = False
                        IPlbl2.Visible = False
                        IPLbl3.Visible = False
                        IPLbl4.Visible = False
                        IPLbl5.Visible = False
                        IPLbl6.Visible = False

                    Case 1 '1 F4TM was found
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

                    ' With seven or more entries, only the first six are shown. Every label
                    ' becomes visible.
                    Case Is >= 7 'equal or greater than 7 'Don't let the buffer go higher than 6, to protect from the array having a buffer overrun.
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

                'Check that each scanned address is on the same network as IPLabel

                If CheckIPAddress(0) = False Then
                    IPLbl1.ForeColor = System.Drawing.Color.Red
                Else
                    IPLbl1.ForeColor = System.Drawing.Color.Green
                End If

                ' All six labels are coloured whatever the entry count. CheckIPAddress returns
                ' False for missing indexes, so hidden labels turn red.
                If CheckIPAddress(1) = False Then
                    IPlbl2.ForeColor = System.Drawing.Color.Red
                Else
                    IPlbl2.ForeColor = System.Drawing.Color.Green
                End If

                If CheckIPAddress(2) = False Then
                    IPLbl3.ForeColor = System.Drawing.Color.Red
                Else
                    IPLbl3.ForeColor = System.Drawing.Color.Green
                End If

                If CheckIPAddress(3) = False Then
                    IPLbl4.ForeColor = System.Drawing.Color.Red
                Else
                    IPLbl4.ForeColor = System.Drawing.Color.Green
                End If

                If CheckIPAddress(4) = False Then
                    IPLbl5.ForeColor = System.Drawing.Color.Red
                Else
                    IPLbl5.ForeColor = System.Drawing.Color.Green
                End If

                If CheckIPAddress(5) = False Then
                    IPLbl6.ForeColor = System.Drawing.Color.Red
                Else
                    IPLbl6.ForeColor = System.Drawing.Color.Green
                End If

                ' This is reached only when filling and colouring finished without an exception.
                IpInfoLbl.Visible = True

            Catch e As Exception
                ' This hides the same controls as the ScanEnabled = False branch of the Load
                ' handler, so a failure here leaves the form as if scanning were off.
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanBtn.Visible = False
                ScanProgressBar1.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False

                ScanErrorFlag = True

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Lists the local network interfaces and returns every unicast address they report, IPv4
    ''' and IPv6, as one array. Members are reached by late binding on Object.
    ''' </summary>
    Public Function LocalIPs() As String()
        ' The addresses are gathered into one comma-separated string that also serves for the
        ' duplicate check, then split back into an array.
        Dim TempObject, AnObject As Object
        Dim MyNICs As Object
        Dim MyAddresses As String = ""
        Dim MyIPAddress As String = ""

        MyNICs = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) New With {.IPAddress = n.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address.ToString()).ToArray()})
        For Each AnObject In MyNICs
            For Each MyIPAddress In AnObject.IPAddress
                ' On the first pass MyAddresses is "", so Split gives {""} and the first real
                ' address is added. An address already in the string is skipped, so each appears
                ' once.
                If Array.IndexOf(MyAddresses.Split(","c), MyIPAddress) < 0 Then
                    If MyAddresses <> "" Then MyAddresses = MyAddresses & ","
                    MyAddresses = MyAddresses & MyIPAddress
                End If
            Next
        Next
        ' With no addresses at all, this returns a one-element array holding "".
        Return MyAddresses.Split(",")
    End Function


    'Returns True when the first three parts of the scanned address at index match IPLabel
    Public Function CheckIPAddress(ByVal index As Integer)

        Dim MyTempIndex As Integer = 0
        Dim IPMatch As Boolean = False

        If ScannedArray.Length > index Then
            ' If either address has fewer than three parts, indexing throws. Inside
            ' PopulateIPAddresses, that lands in its Catch and hides the scan controls.
            Dim TempArray() As Object = ScannedArray(index).Split(".")
            Dim TempArrayIP() As Object = IPLabel.Text.Split(".")

            For MyTempIndex = 0 To 2
                If TempArray(MyTempIndex) = TempArrayIP(MyTempIndex) Then
                    IPMatch = True
                Else
                    IPMatch = False
                End If
                If IPMatch = False Then
                    Exit For
                End If
            Next MyTempIndex
            Return IPMatch
        Else
            IPMatch = False
            Return IPMatch
        End If
    End Function
End Class
