' Runs the setup form's startup sequence and provides helpers for the machine's own network
' addresses. On load the form is hidden and rescaled by the startup factors, unless on Windows 7
' or with display scaling on. Its scan timer is started with one immediate tick, and the scan
' controls are hidden when scanning is disabled. It then copies port-free entries of IParray into
' ScannedArray and fills the adapter address list through PopulateIPAddresses. It shows the form
' again before marking it loaded, and each later stage has its own Try, so its failure is reported
' and the next stage still runs.
Imports System.Net.Sockets
Imports System.IO
Imports System.Net
Partial Public Class D4TSetup
    Inherits System.Windows.Forms.Form


    '##Scan for Active IP addresses
    Private Sub D4TSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim WinVer As Version
            WinVer = Environment.OSVersion.Version
            'check to see if using Windows 7 or display scaling is on
            If WinVer.Major = 6 And WinVer.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then

            Else

                rs.FindAllControls(Me)
                ' Target size is the current size times the startup factors, e.g. 400 wide with
                ' widthScale 1.25 gives 500.
                Dim selfScale As New Size(Me.Width * MainStartup.widthScale, Me.Height * MainStartup.heightScale)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, selfScale)

                rs.FindAllControls(IPLabelGrpBx)
                rs.ResizeAllGroupBoxControls(IPLabelGrpBx, 133, 143)

                Me.Size = selfScale
                Me.TopMost = True

            End If
            ' Kept hidden while the controls are set up, and shown again near the end of this
            ' handler.
            Me.Hide()

            ScanProgressBar.Value = 75
            D4TScanTimer.Enabled = True
            D4TScanTimer.Start()
            ' Calling the handler directly runs the first scan step now instead of after the first
            ' timer interval.
            D4TScanTimer_Tick(D4TScanTimer, EventArgs.Empty)

            If MainStartup.ScanEnabled = False Then
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
                ' The flag is set here so code using it can tell that scanning is turned off.
                ScanErrorFlag = True
            Else
                ScanErrorFlag = False

            End If

            Dim iNewIndex As Integer
            iNewIndex = 0
            For i = 0 To IParray.Length - 1
                If IParray(i).IndexOf(":") <> -1 Then '"192,168,127,100:4001"
                    IParray(i) = ""
                Else
                    ReDim Preserve ScannedArray(iNewIndex)
                    ScannedArray(iNewIndex) = IParray(i)
                    iNewIndex += 1
                End If
            Next

            Try
                Dim localIP As String
                Dim sHostName As String = Dns.GetHostName()
                Dim ipE As IPHostEntry = Dns.GetHostEntry(sHostName)
                ' Each IPv4 address overwrites the last, so localIP ends as the final IPv4 entry
                ' of the host lookup.
                For Each ipA As IPAddress In ipE.AddressList
                    If ipA.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                        localIP = ipA.ToString()
                    End If
                Next

            Catch ex As Exception
                MessageBox.Show("Exception 2: " & ex.Message)
                MessageBox.Show("Stack Trace 2: " & vbCrLf & ex.StackTrace)
            End Try

            Try
                Dim cName As String = My.Computer.Name
                Call PopulateIPAddresses()
                IPNoteLbl.Text = "List of Network" & vbCrLf & "IP Addresses" & vbCrLf & "From Network Adapters" & vbCrLf & " Installed on: " & cName
            Catch ex As Exception
                MessageBox.Show("Exception 3: " & ex.Message)
                MessageBox.Show("Stack Trace 3: " & vbCrLf & ex.StackTrace)
            End Try

            InputScaleCmBx.SelectedIndex = 0
            Try
                Dim localFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
                Dim localFile As String = Path.Combine(localFolder, "ProcessView\Settings")
                ConnectLbl.Visible = False
                IPAddressLstBx.Visible = False

            Catch ex As Exception
                MessageBox.Show("Exception 5: " & ex.Message)
                MessageBox.Show("Stack Trace 5: " & vbCrLf & ex.StackTrace)
            End Try

            Try
                Me.Show()
            Catch
                MessageBox.Show("Last exception 6!")
            End Try
            Me.IsLoaded = True
        Catch ex As Exception
            MessageBox.Show("Exception 1: " & ex.Message)
            MessageBox.Show("Stack Trace 1: " & vbCrLf & ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the unicast addresses of the local network interfaces, both IPv4 and IPv6. With no addresses
    ''' it returns one empty string.
    ''' </summary>
    Public Function LocalIPs() As String()
        Dim colItems = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) New With {.IPAddress = n.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address.ToString()).ToArray()})

        Dim ips As String = ""
        Dim ip As String = ""
        For Each objItem In colItems
            For Each ip In objItem.IPAddress
                ' Splitting the list built so far drops duplicates, so an address reported by
                ' several adapters appears once, in first-seen order.
                If Array.IndexOf(ips.Split(","c), ip) < 0 Then
                    If ips <> "" Then ips &= ","
                    ips &= ip
                End If
            Next ip
        Next
        Return ips.Split(","c)
    End Function

    Private Function IPEqual1(IP1 As String, IP2 As String)

        Dim bEqual As Boolean = False
        Dim Ip1Prts() = IP1.Split(".")
        Dim Ip2Prts() = IP2.Split(".")

        If Ip1Prts(0) = Ip2Prts(0) And Ip1Prts(1) = Ip2Prts(1) And Ip1Prts(2) = Ip2Prts(2) Then
            bEqual = True
        End If

        Return bEqual

    End Function


End Class
