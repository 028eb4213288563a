' Prepares the MCT4 setup form when it loads. It can rescale the form and its controls to the
' display, fills the IP, COM port and baud-rate controls, and uses the password form's text to
' decide how much of the form to show. Setup_Load runs its steps inside separate Try blocks, so a
' failure in one step shows a message and the next step still runs. It filters IParray into
' ScannedArray and sets ScanErrorFlag before calling PopulateIPAddresses, which reads both to fill
' up to six IP labels or to hide the IP group.
Imports System.IO

Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    Private Sub Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim OSVersion = Environment.OSVersion.Version
            ' And binds tighter than Or, so scaling is skipped when the OS version is 6.1 or when
            ' Menus.DisplayScale is True; in every other case the form is resized.
            If Not (OSVersion.Major = 6 And OSVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True) Then
                Dim ScaleFactor As Single = 0
                ' ScaleFactor damps the width scale: with widthScale above 1 it stays 1.0 only
                ' when TestScale is exactly 1.5, else it is 0.75. Example: an 800-wide form with
                ' widthScale 1.25 and TestScale 1.25 becomes 800 × 1.25 × 0.75 = 750 wide.
                If MainStartup.widthScale > 1.0 Then
                    If MainStartup.TestScale = 1.5 Then
                        ScaleFactor = 1.0
                    Else
                        ScaleFactor = 0.75
                    End If
                Else
                    ScaleFactor = 1.0
                End If
                rs.FindAllControls(Me)
                ' NewSize is built from the size before any change, and the current Width and
                ' Height are passed on the next line; Me.Size is assigned only at the end, so
                ' those are still the old values.
                Dim NewSize As New Size(CInt(Me.Size.Width * MainStartup.widthScale * ScaleFactor), CInt(Me.Height * MainStartup.heightScale * ScaleFactor))
                rs.ResizeAllControls(Me, Me.Width, Me.Height, NewSize)

                rs.FindAllControls(IPLabelGrpBx)
                rs.ResizeAllGroupBoxControls(IPLabelGrpBx, 133, 172)

                Me.Size = NewSize
            End If

            Me.TopMost = True
            ' The form stays hidden while it is filled and is shown again near the end of Load;
            ' TopMost keeps it above other windows once shown.
            Me.Hide()

            MainStartup.FirstTimeFlag2 = 0
            IPLabel.Visible = False
            IPLbl1F.BringToFront()
            IPAddrLbl.Visible = False
            CtrlTypeCmBx.SelectedIndex = 0
            ' Chr(176) gives the degree sign, so each unit label reads as degrees Fahrenheit.
            CntrlUnitLbl1.Text = Chr(176) & "F"
            CntrlUnitLbl2.Text = Chr(176) & "F"
            CntrlUnitLbl3.Text = Chr(176) & "F"
            ' ScanErrorFlag must be set here, before PopulateIPAddresses runs, because that method
            ' does nothing while the flag is True.
            If MainStartup.ScanEnabled = False Then
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanErrorFlag = True
            Else
                ScanErrorFlag = False
            End If

            Try

                ' Only the Comms page is left on the tab control.
                AlarmTab.TabPages.Clear()
                AlarmTab.TabPages.Add(Comms)
                F4TNamelbl.Visible = True
                F4TNamelbl.Text = "MCT4 Name:"
                NameTxtBx.Visible = True
                NameTxtBx.Text = "MCT4 Name"
                Dim K As Integer = 0
                Dim I As Integer
                ' Entries containing a colon are blanked in IParray and left out; each other entry
                ' is appended to ScannedArray, which grows by one with ReDim Preserve. Example:
                ' three entries where one holds a colon give a ScannedArray of two, in their
                ' original order.
                For I = 0 To IParray.Length - 1
                    If IParray(I).IndexOf(":") <> -1 Then
                        IParray(I) = ""
                    Else
                        ReDim Preserve ScannedArray(K)
                        ScannedArray(K) = IParray(I)
                        K = K + 1
                    End If
                Next I
                myPort = IO.Ports.SerialPort.GetPortNames() '      determines the number of COM ports available, from 0 to n as a string array
                For I = 0 To UBound(myPort)
                    Call PortCmboBx.Items.Add(myPort(I))    'populates all ports available in the device in the port list control
                Next I
                If I > 0 Then
                    PortCmboBx.Text = PortCmboBx.Items.Item(0)
                End If
                BaudRateCmboBx.SelectedItem = "19200" 'sets baud rate combo box to 19200
                SerialTitleLbl.Visible = False
                PCComLbl.Visible = False
                PortCmboBx.Visible = False
                BaudRateLbl.Visible = False
                BaudRateCmboBx.Visible = False
                NetworkAddrBtn.Visible = False
                NetworkAddr.Visible = False
                ' The password form's text chooses the layout: one value hides the tabs, shrinks
                ' the form to 600 × 300 and moves the exit button to 24,130; the other shows the
                ' tabs at 800 × 812; any other text shows the tabs at the current size.
                If Password.TextBox1.Text = "user1234" Then
                    AlarmTab.Visible = False
                    Me.Size = New Size(600, 300)
                    ExitButton.Left = 24
                    ExitButton.Top = 130
                Else : AlarmTab.Visible = True
                End If
                If Password.TextBox1.Text = "oem1234" Then
                    AlarmTab.Visible = True
                    Me.Size = New Size(800, 812)
                End If
            Catch ex As Exception
                MessageBox.Show("Exception 1: " & ex.Message)
                MessageBox.Show("Stack Trace 1: " & vbCrLf & ex.StackTrace)
            End Try
            ' Enumerates the host's IPv4 addresses but changes no form state; this block can only
            ' raise the message boxes below if the name lookup fails.
            Try
                Dim strHostName As String = System.Net.Dns.GetHostName()
                Dim iphe As System.Net.IPHostEntry = System.Net.Dns.GetHostEntry(strHostName)
                For Each ipheal As System.Net.IPAddress In iphe.AddressList
                    If ipheal.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                        ipheal.ToString()
                    End If
                Next
            Catch ex As Exception
                MessageBox.Show("Exception 2: " & ex.Message)
                MessageBox.Show("Stack Trace 2: " & vbCrLf & ex.StackTrace)
            End Try
            Try
                Dim computerName As String = My.Computer.Name
                ' Called after ScannedArray is built and ScanErrorFlag is set, both of which it
                ' reads.
                PopulateIPAddresses()
                IPNoteLblF.Text = "List of Network" & vbCrLf & "IP Addresses" & vbCrLf & "From Network Adapters" & vbCrLf &
                             " Installed on: " & computerName
                ' Repeats the layout choice from the first block, so the password-based size still
                ' applies if that block threw before reaching its own check.
                If Password.TextBox1.Text = "user1234" Then
                    AlarmTab.Visible = False
                    Me.Size = New Size(600, 300)
                    ExitButton.Left = 24
                    ExitButton.Top = 130
                Else : AlarmTab.Visible = True
                End If
                If Password.TextBox1.Text = "oem1234" Then
                    AlarmTab.Visible = True
                    Me.Size = New Size(800, 812)
                End If
            Catch ex As Exception
                MessageBox.Show("Exception 3: " & ex.Message)
                MessageBox.Show("Stack Trace 3: " & vbCrLf & ex.StackTrace)
            End Try
            Try
                MainStartup.Menus.MonitorNetworkAddr = 0
                MainStartup.Menus.MonitorNetworkAddr2 = 0

                ' The settings path is the common application data folder plus
                ' ProcessView\Settings\SettingsF4TM.XML; MenuMgrTemp takes MainStartup.Menus only
                ' when that file exists.
                If System.IO.File.Exists(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings") & "\SettingsF4TM.XML") Then
                    MenuMgrTemp = MainStartup.Menus
                End If
                ConnectLbl.Visible = False
            Catch ex As Exception
                MessageBox.Show("Exception 5: " & ex.Message)
                MessageBox.Show("Stack Trace 5: " & vbCrLf & ex.StackTrace)
            End Try
            Try
                ' A failure here shows a fixed message without exception detail.
                Me.Show()
            Catch
                MessageBox.Show("Last exception 6!")
            End Try
            ' IsLoaded becomes True only if every step up to here completed; the outer Catch is
            ' empty, so an exception reaching it ends Load with no message and IsLoaded unchanged.
            InputScaleCmBx.SelectedIndex = 1
            ExitButton.Visible = True
            EditLbl.Visible = True
            IsLoaded = True
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Shows one label per entry of ScannedArray, filling IPLbl1F to IPLbl6F in order and hiding
    ''' the rest, with more than six entries showing the first six. Nothing happens while
    ''' ScanErrorFlag is True.
    ''' </summary>
    Public Sub PopulateIPAddresses()
        If ScanErrorFlag = False Then
            Try
                ' If ScannedArray is Nothing, reading Length throws and the Catch below hides the
                ' IP controls.
                Select Case ScannedArray.Length
                    Case 0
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
                    ' Seven or more entries: the first six are shown and the remainder are not
                    ' displayed.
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
                ' The info label is shown only after the labels were filled without error.
                IpInfoLbl.Visible = True
            Catch e As Exception
                IPNoteLblF.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanErrorFlag = True
            End Try
        End If
    End Sub

End Class
