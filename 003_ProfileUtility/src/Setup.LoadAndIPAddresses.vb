' Prepares the Setup form when it loads and fills in its network and serial choices. Setup_Load
' may rescale the form, then starts the scan timer and filters IParray into ScannedArray. It goes
' on to list serial ports, set the layout by password level, and call PopulateIPAddresses to show
' up to six scanned addresses in labels. ScannedArray and ScanErrorFlag are shared: the load sets
' them and PopulateIPAddresses reads them, so the filtering must run before that call. LocalIPs
' gathers unique adapter addresses, and CheckIPAddress compares a scanned address with IPLabel by
' its first three octets, while the remaining handlers save label texts to a file, flip output
' button captions and edit IPLabel through the on-screen keyboard.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Threading
Imports System.Net
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Drawing.Imaging
Imports MQTTnet
Imports MQTTnet.Client
Imports MQTTnet.Protocol
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once as the form loads. Each stage has its own Try, so a failure shows a numbered
    ''' message box and the next stage still runs. Anything that escapes to the outer handler ends
    ''' the load without a message and skips setting IsLoaded.
    ''' </summary>
    Private Sub Setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Dim OS As Version
            OS = Environment.OSVersion.Version
            ' Rescaling happens only on OS version 6.1 or when DisplayScale is set; otherwise the
            ' designer size is kept.
            If (OS.Major = 6 And OS.Minor = 1) Or MainStartup.Menus.DisplayScale = True Then
                ' TempScale is 1 when widthScale is not above 1, or when it is above 1 and
                ' TestScale is exactly 1.5; any other TestScale with widthScale above 1 gives
                ' 0.75.
                Dim TempScale As Single = 0
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        TempScale = 1
                    Else
                        TempScale = 0.75
                    End If
                Else
                    TempScale = 1
                End If
                'Create form resizing framework for all controls
                rs.FindAllControls(Me)
                ' Example: an 800 by 812 form with widthScale and heightScale of 1.25 and
                ' TempScale 0.75 gives 800*1.25*0.75 = 750 and 812*1.25*0.75 = 761.25, which CInt
                ' rounds to 761.
                Dim newsize As New Size(CInt((Me.Size.Width * MainStartup.widthScale) * TempScale), CInt((Me.Height * MainStartup.heightScale) * TempScale))
                rs.ResizeAllControls(Me, Me.Width, Me.Height, newsize)
                rs.FindAllControls(IPLabelGrpBx)
                rs.ResizeAllGroupBoxControls(IPLabelGrpBx, 133, 143)
                rs.FindAllControls(LimitGrpBx)
                rs.ResizeAllGroupBoxControls(LimitGrpBx, 210, 106)
                rs.FindAllControls(PVGpBx)
                rs.ResizeAllGroupBoxControls(PVGpBx, 373, 121)
                'Resize ListBox items
                rs.ScaleAllListItems(Me.IPAddressLstBx, MainStartup.fontScale * TempScale)
                ' The new size is applied after the controls are resized, but the password
                ' branches further down can replace it with a fixed size.
                Me.Size = newsize
            End If

            Me.TopMost = True
            ' The form stays hidden while it is set up and is shown again by the Show call near
            ' the end of the load.
            Me.Hide()

            MainStartup.FirstTimeFlag2 = 0

            Me.IPLbl1F.BringToFront()

            ScanProgressBar.Value = 75

            F4TScanTimer.Enabled = True
            F4TScanTimer.Start()
            ' Calling the tick handler directly runs the first scan step now instead of after the
            ' first timer interval.
            F4TScanTimer_Tick(F4TScanTimer, EventArgs.Empty)

            ' With scanning off, every scan control is hidden and ScanErrorFlag is set, so
            ' PopulateIPAddresses later does nothing.
            If MainStartup.ScanEnabled = False Then
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
                ScanErrorFlag = True

            Else
                ScanErrorFlag = False

            End If


            Try
                ' Only the Comms page is kept in the tab control.
                SetupTab.TabPages.Clear()
                SetupTab.TabPages.Add(Me.Comms)

                F4TNamelbl.Text = "F4T Name:"
                NameTxtBx.Text = "F4T Name"

                'copy only those array elements from IParray where the IParray contains an IP address as such
                'defined as not containing ':' characters
                Dim ScannedArrayIndex As Integer = 0
                Dim index1 As Integer
                For index1 = 0 To IParray.Length - 1
                    If IParray(index1).IndexOf(":") <> -1 Then
                        'Mark any MAC Address entries as blank to avoid showing them
                        'can be different depending on actual OS so this should work in any Windows to date
                        IParray(index1) = ""
                        'do not copy to listbox
                    Else
                        ' The array grows by one element for each kept address, so its length
                        ' always equals ScannedArrayIndex after the loop.
                        ReDim Preserve ScannedArray(ScannedArrayIndex)
                        ScannedArray(ScannedArrayIndex) = IParray(index1)
                        ScannedArrayIndex += 1
                    End If
                Next

                myPort = System.IO.Ports.SerialPort.GetPortNames


                Dim i As Integer
                i = 0
                ' After the loop i equals the port count: with two ports i ends at 2, so the first
                ' port becomes the default. With no ports UBound is -1, the loop body never runs,
                ' i stays 0 and no default is set.
                For i = 0 To UBound(myPort)
                    PortCmboBx.Items.Add(myPort(i))
                Next
                If i > 0 Then
                    PortCmboBx.Text = PortCmboBx.Items.Item(0)
                End If
                Me.BaudRateCmboBx.SelectedItem = "19200"

                ' The serial and network address controls are hidden whatever ports were found.
                SerialTitleLbl.Visible = False
                PCComLbl.Visible = False
                PortCmboBx.Visible = False
                BaudRateLbl.Visible = False
                BaudRateCmboBx.Visible = False
                NetworkAddrBtn.Visible = False
                NetworkAddr.Visible = False

                ' The user-level password hides the tab control, shrinks the form to 600 by 300
                ' and moves the Exit button into the smaller area.
                If Password.TextBox1.Text = "user1234" Then
                    SetupTab.Visible = False
                    Me.Size = New System.Drawing.Size(600, 300)
                    ExitButton.Left = 24
                    ExitButton.Top = 130
                Else
                    SetupTab.Visible = True
                End If
                ' The OEM-level password shows the tabs at 800 by 812. Any other text leaves the
                ' tabs visible at the size set so far.
                If Password.TextBox1.Text = "oem1234" Then
                    SetupTab.Visible = True
                    Me.Size = New System.Drawing.Size(800, 812)
                End If

            Catch ex As Exception
                MessageBox.Show("Exception 1: " & ex.Message)
                MessageBox.Show("Stack Trace 1: " & ControlChars.NewLine & ex.StackTrace)
            End Try


            ' A host lookup failure is reported in message boxes and does not stop the rest of the
            ' load.
            Try
                Dim host As IPHostEntry
                host = Dns.GetHostEntry(Dns.GetHostName())
                For Each ip As IPAddress In host.AddressList
                    ' Only IPv4 entries are considered; IPv6 entries of the host are skipped.
                    If ip.AddressFamily = AddressFamily.InterNetwork Then
                        Dim IP1 = ip.ToString()

                    End If
                Next

            Catch ex As Exception
                MessageBox.Show("Exception 2: " & ex.Message)
                MessageBox.Show("Stack Trace 2: " & ControlChars.NewLine & ex.StackTrace)
            End Try



            Try
                Dim ComputerName As String = My.Computer.Name

                ' Must run after ScannedArray is built above, because PopulateIPAddresses reads
                ' its length and first six entries.
                PopulateIPAddresses()
                IPNoteLblF.Text = "List of Network" & ControlChars.NewLine & "IP Addresses" & ControlChars.NewLine & "From Network Adapters" & ControlChars.NewLine & " Installed on: " & ComputerName

                ' The same password layout rule is applied again after the labels are filled, so
                ' the final size follows the password level.
                If Password.TextBox1.Text = "user1234" Then
                    SetupTab.Visible = False
                    Me.Size = New System.Drawing.Size(600, 300)
                    ExitButton.Left = 24
                    ExitButton.Top = 130
                Else
                    SetupTab.Visible = True
                End If
                If Password.TextBox1.Text = "oem1234" Then
                    SetupTab.Visible = True
                    Me.Size = New System.Drawing.Size(800, 812)
                End If

            Catch ex As Exception
                MessageBox.Show("Exception 3: " & ex.Message)
                MessageBox.Show("Stack Trace 3: " & ControlChars.NewLine & ex.StackTrace)
            End Try

            Try
                ' Both monitor network addresses are reset to 0 each time the form loads.
                MainStartup.Menus.MonitorNetworkAddr = 0
                MainStartup.Menus.MonitorNetworkAddr2 = 0

                ' The settings file is looked for under the common application data folder, in
                ' ProcessView\Settings.
                Dim folder As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                Dim File1 As String = folder & "\SettingsF4TM.XML"

                ' MenuMgrTemp is set from MainStartup.Menus only when the settings file exists;
                ' otherwise it keeps its earlier value.
                If File.Exists(File1) = True Then
                    MenuMgrTemp = MainStartup.Menus

                End If
                ' The connect label and the address list box are hidden whatever the scan outcome;
                ' scanned addresses are shown through the IP labels instead.
                ConnectLbl.Visible = False
                IPAddressLstBx.Visible = False


            Catch ex As Exception
                MessageBox.Show("Exception 5: " & ex.Message)
                MessageBox.Show("Stack Trace 5: " & ControlChars.NewLine & ex.StackTrace)
            End Try
            Try

                Me.Show()
            Catch
                MessageBox.Show("Last exception 6!")
            End Try


            ' Default selections: the second entry of the input scale list and the third entry of
            ' the analog scale list.
            InputScaleCmBx.SelectedIndex = 1
            AnalogScaleCmBx.SelectedIndex = 2

            ' When both setpoint labels report a control loop on SP1 and SP2, the two cascade loop
            ' boxes are cleared and disabled, and their labels say the cascade loop is not
            ' connected.
            If SPLbl3.Text.Contains("Control Loop is connected" & ControlChars.NewLine & "to SP1") And SPLbl4.Text.Contains("Control Loop is connected" & ControlChars.NewLine & "to SP2") Then
                LP1CkBx.Checked = False
                Me.SPLbl1.Text = "Cascade Loop is not connected" & ControlChars.NewLine & "to Profile Block"
                LP1CkBx.Enabled = False
                LP2CkBx.Checked = False
                Me.SPLbl2.Text = "Cascade Loop is not connected" & ControlChars.NewLine & "to Profile Block"
                LP2CkBx.Enabled = False
            End If
            ' Set only when the load reaches its end without an escaping exception.
            IsLoaded = True

        Catch ex As Exception

        End Try


    End Sub


    Public Sub PopulateIPAddresses()
        ' Skipped entirely once scanning is off or an earlier call has failed.
        If ScanErrorFlag = False Then

            Try

                Dim IPCount As Integer
                IPCount = ScannedArray.Length
                ' The number of visible labels is the smaller of the address count and six.
                ' Example: three addresses show labels 1 to 3 with those addresses and hide labels
                ' 4 to 6.
                Select Case ScannedArray.Length
                    Case 0
                        ' No addresses: all six labels are hidden and their old text stays.
                        IPLbl1F.Visible = False
                        IPLbl2F.Visible = False
                        IPLbl3F.Visible = False
                        IPLbl4F.Visible = False
                        IPLbl5F.Visible = False
                        IPLbl6F.Visible = False
                    Case 1
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = False
                        IPLbl3F.Visible = False
                        IPLbl4F.Visible = False
                        IPLbl5F.Visible = False
                        IPLbl6F.Visible = False
                        IPLbl1F.Text = ScannedArray(0).ToString
                    Case 2
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = True
                        IPLbl3F.Visible = False
                        IPLbl4F.Visible = False
                        IPLbl5F.Visible = False
                        IPLbl6F.Visible = False
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Text = ScannedArray(1).ToString
                    Case 3
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = True
                        IPLbl3F.Visible = True
                        IPLbl4F.Visible = False
                        IPLbl5F.Visible = False
                        IPLbl6F.Visible = False
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Text = ScannedArray(1).ToString
                        IPLbl3F.Text = ScannedArray(2).ToString
                    Case 4
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = True
                        IPLbl3F.Visible = True
                        IPLbl4F.Visible = True
                        IPLbl5F.Visible = False
                        IPLbl6F.Visible = False
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Text = ScannedArray(1).ToString
                        IPLbl3F.Text = ScannedArray(2).ToString
                        IPLbl4F.Text = ScannedArray(3).ToString
                    Case 5
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = True
                        IPLbl3F.Visible = True
                        IPLbl4F.Visible = True
                        IPLbl5F.Visible = True
                        IPLbl6F.Visible = False
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Text = ScannedArray(1).ToString
                        IPLbl3F.Text = ScannedArray(2).ToString
                        IPLbl4F.Text = ScannedArray(3).ToString
                        IPLbl5F.Text = ScannedArray(4).ToString
                    Case 6
                        IPLbl1F.Visible = True
                        IPLbl2F.Visible = True
                        IPLbl3F.Visible = True
                        IPLbl4F.Visible = True
                        IPLbl5F.Visible = True
                        IPLbl6F.Visible = True
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Text = ScannedArray(1).ToString
                        IPLbl3F.Text = ScannedArray(2).ToString
                        IPLbl4F.Text = ScannedArray(3).ToString
                        IPLbl5F.Text = ScannedArray(4).ToString
                        IPLbl6F.Text = ScannedArray(5).ToString
                    ' More than six addresses: only the first six are shown, in array order.
                    Case Else
                        IPLbl1F.Visible = True
                        IPLbl1F.Text = ScannedArray(0).ToString
                        IPLbl2F.Visible = True
                        IPLbl2F.Text = ScannedArray(1).ToString
                        IPLbl3F.Visible = True
                        IPLbl3F.Text = ScannedArray(2).ToString
                        IPLbl4F.Visible = True
                        IPLbl4F.Text = ScannedArray(3).ToString
                        IPLbl5F.Visible = True
                        IPLbl5F.Text = ScannedArray(4).ToString
                        IPLbl6F.Visible = True
                        IPLbl6F.Text = ScannedArray(5).ToString
                End Select
                'Quick fix, shows only one is found...dont want to show list only with duplicates
                IpInfoLbl.Visible = True
            Catch ex As Exception
                ' Any failure, such as ScannedArray never having been assigned, hides the scan
                ' controls and sets ScanErrorFlag so later calls return at once.
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
                ScanErrorFlag = True

            End Try

        End If
    End Sub

    'Retrieves the local host adapters and all their IP address is known for those, returns an array of them all
    Public Function LocalIPs() As String()


        Dim winmgmts As Object
        Dim wmiQuery As Object
        ' Every network interface with its unicast addresses (WMI is Windows-only). Each one's
        ' IPAddress array can hold both IPv4 and IPv6 entries.
        wmiQuery = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) New With {.IPAddress = n.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address.ToString()).ToArray()})

        ' Object variables are late bound here, so the IPAddress member of the anonymous items is
        ' resolved at run time.
        Dim netAdapter As Object 'this will iterate over our network adapters
        Dim ipaddr As Object 'ip adddress object
        Dim ipString As String = "" 'tempoary hold for each full string
        Dim ipStrings As String = "" 'will be a running string for all ipaddresses
        'iterate over netAdapters
        Dim ip As String
        For Each netAdapter In wmiQuery
            'iterate over each individual netAdapter and it's ipaddresses
            For Each ipaddr In netAdapter.IPAddress
                'get the ip as a string
                ip = CStr(ipaddr)

                'search for any repeats just in case
                If ("," & ipStrings & ",").IndexOf("," & ip & ",") < 0 Then
                    'add the ip adress to the running string--append with commas
                    If ipStrings <> "" Then ipStrings &= ","
                    ipStrings &= ip
                End If
            Next
        Next


        ' With no addresses at all, ipStrings is empty and the split returns one empty string
        ' rather than an empty array.
        Return ipStrings.Split(",")
    End Function

    'Tests an IP address in a certain indexed spot in an array.  If the first 3 octets of it match that of IPLabel,
    'returns true.  Else returns false
    Public Function CheckIPAddress(ByVal index As Integer)
        Dim ctr As Integer = 0 ' tmp counter variable
        Dim tmp As Boolean = False 'result variable
        ' Both addresses are split on dots, and only the first three parts are compared. An
        ' address with fewer than three parts raises an index error to the caller.
        Dim providedIP() = ScannedArray(index).Split(".") 'read in provleded IP address to be tested, to a string array
        Dim localIP() = IPLabel.Text.Split(".") 'read in first the local label address info

        'check each octet returns false as soon as there is a non match
        For ctr = 0 To 2
            If (providedIP(ctr) = localIP(ctr)) Then
                tmp = True
            Else
                tmp = False
            End If
            ' Leaving at the first mismatch keeps tmp False, so True is returned only when all
            ' three octets match.
            If tmp = False Then Exit For
        Next

        Return tmp
    End Function


    '========================================================================================
    '-----------------------------------COMMS OPTION TAB--------------------------------------
    '========================================================================================

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        SaveFD.OverwritePrompt = True 'If the user tries to replace a file, prompts the user first


        ' A new dialog is created for each save and disposed at the end of the handler.
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "Text File|*.txt"
        saveFileDialog1.Title = "Save a Configuration File"
        saveFileDialog1.ShowDialog()

        ' A cancelled dialog leaves FileName empty, so nothing is written.
        If saveFileDialog1.FileName <> "" Then

            ' Each value follows its own :Name: marker, giving one flat string of marker and text
            ' pairs in a fixed order: IPLabel, eight event texts, then eight output buttons.
            Dim FileString As String = ":IPLabel:" & IPLabel.Text & _
                                       ":EventText1:" & EventText1.Text & ":EventText2:" & EventText2.Text & _
                                       ":EventText3:" & EventText3.Text & ":EventText4:" & EventText4.Text & _
                                       ":EventText5:" & EventText5.Text & ":EventText6:" & EventText6.Text & _
                                       ":EventText7:" & EventText7.Text & ":EventText8:" & EventText8.Text & _
                                       ":OutButton1:" & OutButton1.Text & ":OutButton2:" & OutButton2.Text & _
                                       ":OutButton3:" & OutButton3.Text & ":OutButton4:" & OutButton4.Text & _
                                       ":OutButton5:" & OutButton5.Text & ":OutButton6:" & OutButton6.Text & _
                                       ":OutButton7:" & OutButton7.Text & ":OutButton8:" & OutButton8.Text
            'Replace all carriage returns $ for read in purposes
            FileString = FileString.Replace(ControlChars.NewLine, "$")

            Try
                ' The dialog returns a full path, and Path.Combine returns a rooted second path
                ' unchanged, so the file goes where the user chose rather than under Documents.
                Dim FilePath As String = System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, saveFileDialog1.FileName)
                ' Append is False, so an existing file is replaced by the new text.
                My.Computer.FileSystem.WriteAllText(FilePath, FileString, False)
            Catch ex As Exception
                Throw ex
            End Try


        End If
        saveFileDialog1.Dispose()


    End Sub


    '=================================================================================================
    '----------------------------------OUTPUT BUTTON NAMING---------------------------------
    '=================================================================================================


    Private Sub OutButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton1.Click
        ' Any text other than "Used" switches to "Used" on the first click. The same rule applies to
        ' all eight buttons.
        If OutButton1.Text = "Used" Then
            OutButton1.Text = "Not Used"
        Else
            OutButton1.Text = "Used"
        End If

    End Sub

    Private Sub OutButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton2.Click
        If OutButton2.Text = "Used" Then
            OutButton2.Text = "Not Used"
        Else
            OutButton2.Text = "Used"
        End If
    End Sub

    Private Sub OutButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton3.Click
        If OutButton3.Text = "Used" Then
            OutButton3.Text = "Not Used"
        Else
            OutButton3.Text = "Used"
        End If
    End Sub

    Private Sub OutButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton4.Click
        If OutButton4.Text = "Used" Then
            OutButton4.Text = "Not Used"
        Else
            OutButton4.Text = "Used"
        End If
    End Sub

    Private Sub OutButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton5.Click
        If OutButton5.Text = "Used" Then
            OutButton5.Text = "Not Used"
        Else
            OutButton5.Text = "Used"
        End If
    End Sub

    Private Sub OutButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton6.Click
        If OutButton6.Text = "Used" Then
            OutButton6.Text = "Not Used"
        Else
            OutButton6.Text = "Used"
        End If
    End Sub

    Private Sub OutButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton7.Click
        If OutButton7.Text = "Used" Then
            OutButton7.Text = "Not Used"
        Else
            OutButton7.Text = "Used"
        End If
    End Sub

    Private Sub OutButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton8.Click
        If OutButton8.Text = "Used" Then
            OutButton8.Text = "Not Used"
        Else
            OutButton8.Text = "Used"
        End If
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The display is cleared first, so an empty result after the dialog means nothing was
        ' entered.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        ' IPLabel changes only when the keyboard returns some text; an empty entry keeps the old
        ' address.
        If Keyboard1.Display1.Text <> "" Then
            IPLabel.Text = Keyboard1.Display1.Text
        End If

    End Sub


    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closes the Setup form without saving anything.
        Me.Close()
    End Sub
End Class 'End of form class
