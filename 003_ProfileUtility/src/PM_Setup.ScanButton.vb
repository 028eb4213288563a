' Handles the scan button: it picks one of MainStartup's AxMbaxp connection controls, then probes
' host numbers 0 to 254 on up to six subnets and lists every address where a connection opened.
' The control is the lowest slot from 1 to 50 whose SettingsF4Tn.XML file is missing from the
' ProcessView settings folder. If all fifty files exist, the slot is MainStartup's grid row count
' plus one. Each subnet comes from the first three parts of a visible IPLbl label. A label is
' skipped when IPEqual returns True against any earlier label. Afterwards the form-level ComPort
' field, ListBoxFlag, the list box, ScanLbl1 and the progress bar hold the outcome for the rest of
' the form.
Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every probe reuses the single ComPort control chosen below, so the subnets are scanned one
    ''' after another in label order, IPLbl1 first and IPLbl6 last. Found addresses build up in
    ''' IPAddressLstBx across all of them.
    ''' </summary>
    Private Sub ScanBtn_Click(sender As Object, e As EventArgs) Handles ScanBtn.Click
        'Search the IP network in question and look for a PM unit.
        Dim IPAddrNum As Short = 0
        ' Host part as text. It is written to ComPort.IPAddr4 and appended to each list entry, and
        ' each subnet sweep resets it to "0".
        Dim IPAddrStr As String = "0"
        ' Each use replaces this array with the result of Split on a label or list entry, so the
        ' declared bound does not limit how many parts a label may have.
        Dim IPAddrStrArr(6) As String
        Dim tmp() As String = IPAddrStr.Split(".")

        Dim Grid1RowCount As Short
        Grid1RowCount = MainStartup.DataGridView1.RowCount + 1
        ' Fallback slot, used only when SettingsF4T1.XML through SettingsF4T50.XML all exist.
        ' Example: with every file present and 3 grid rows, the value stays 4 and AxMbaxp4 is
        ' used. With 50 or more rows it exceeds 50, and the Select Case below shows the message
        ' and stops.
        Dim CommPortCount As Short = MainStartup.DataGridView1.RowCount + 1
        ' Set as soon as a missing settings file is found, so every later check in the chain is
        ' skipped and the lowest missing number wins.
        Dim CommFlag As Boolean = False
        ' Settings folder under the all-users application data directory. Slot n is free when
        ' SettingsF4Tn.XML is absent from it.
        Dim MPVFile As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData),
                                                          "ProcessView\Settings")

        'Determine which outlet device the next pressure meter is configured for and truncate the com port from the device
        If IO.File.Exists(MPVFile & "\SettingsF4T1.XML") = False Then
            CommPortCount = 1
            CommFlag = True
        End If
        ' Each block runs only while no missing file has been found. The chain goes strictly from
        ' 1 to 50, so adding a slot means extending both this chain and the Select Case below with
        ' the same number.
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T2.XML") = False Then
                CommPortCount = 2
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            ' Reached only when files 1 and 2 both exist. Example: SettingsF4T1.XML and
            ' SettingsF4T2.XML present and SettingsF4T3.XML absent gives a count of 3, and
            ' AxMbaxp3 becomes the scan control.
            If IO.File.Exists(MPVFile & "\SettingsF4T3.XML") = False Then
                CommPortCount = 3
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T4.XML") = False Then
                CommPortCount = 4
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T5.XML") = False Then
                CommPortCount = 5
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T6.XML") = False Then
                CommPortCount = 6
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T7.XML") = False Then
                CommPortCount = 7
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T8.XML") = False Then
                CommPortCount = 8
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T9.XML") = False Then
                CommPortCount = 9
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T10.XML") = False Then
                CommPortCount = 10
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T11.XML") = False Then
                CommPortCount = 11
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T12.XML") = False Then
                CommPortCount = 12
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T13.XML") = False Then
                CommPortCount = 13
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T14.XML") = False Then
                CommPortCount = 14
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T15.XML") = False Then
                CommPortCount = 15
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T16.XML") = False Then
                CommPortCount = 16
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T17.XML") = False Then
                CommPortCount = 17
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T18.XML") = False Then
                CommPortCount = 18
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T19.XML") = False Then
                CommPortCount = 19
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T20.XML") = False Then
                CommPortCount = 20
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T21.XML") = False Then
                CommPortCount = 21
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T22.XML") = False Then
                CommPortCount = 22
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T23.XML") = False Then
                CommPortCount = 23
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T24.XML") = False Then
                CommPortCount = 24
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T25.XML") = False Then
                CommPortCount = 25
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T26.XML") = False Then
                CommPortCount = 26
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T27.XML") = False Then
                CommPortCount = 27
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T28.XML") = False Then
                CommPortCount = 28
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T29.XML") = False Then
                CommPortCount = 29
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T30.XML") = False Then
                CommPortCount = 30
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T31.XML") = False Then
                CommPortCount = 31
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T32.XML") = False Then
                CommPortCount = 32
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T33.XML") = False Then
                CommPortCount = 33
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T34.XML") = False Then
                CommPortCount = 34
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T35.XML") = False Then
                CommPortCount = 35
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T36.XML") = False Then
                CommPortCount = 36
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T37.XML") = False Then
                CommPortCount = 37
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T38.XML") = False Then
                CommPortCount = 38
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T39.XML") = False Then
                CommPortCount = 39
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T40.XML") = False Then
                CommPortCount = 40
                CommFlag = True
            End If
        End If

        ' Slots 41 to 50 follow the same pattern. SettingsF4T50.XML is the last file checked, so
        ' 50 is the highest slot this search can return.
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T41.XML") = False Then
                CommPortCount = 41
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T42.XML") = False Then
                CommPortCount = 42
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T43.XML") = False Then
                CommPortCount = 43
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T44.XML") = False Then
                CommPortCount = 44
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T45.XML") = False Then
                CommPortCount = 45
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T46.XML") = False Then
                CommPortCount = 46
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T47.XML") = False Then
                CommPortCount = 47
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T48.XML") = False Then
                CommPortCount = 48
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T49.XML") = False Then
                CommPortCount = 49
                CommFlag = True
            End If
        End If
        If CommFlag = False Then
            If IO.File.Exists(MPVFile & "\SettingsF4T50.XML") = False Then
                CommPortCount = 50
                CommFlag = True
            End If
        End If

        CommFlag = False
        ' Maps the slot number to the matching AxMbaxp control on MainStartup. A value outside 1
        ' to 50 has no channel, so the message is shown and no scan runs.
        Select Case CommPortCount
            ' Every case assigns to the form-level ComPort field rather than a local, so the
            ' chosen control stays referenced after this handler returns and later code on the
            ' form works with it.
            Case 1
                ComPort = (MainStartup.AxMbaxp1)
            Case 2
                ComPort = (MainStartup.AxMbaxp2)
            Case 3
                ComPort = (MainStartup.AxMbaxp3)
            Case 4
                ComPort = (MainStartup.AxMbaxp4)
            Case 5
                ComPort = (MainStartup.AxMbaxp5)
            Case 6
                ComPort = (MainStartup.AxMbaxp6)
            Case 7
                ComPort = (MainStartup.AxMbaxp7)
            Case 8
                ComPort = (MainStartup.AxMbaxp8)
            Case 9
                ComPort = (MainStartup.AxMbaxp9)
            Case 10
                ComPort = (MainStartup.AxMbaxp10)
            Case 11
                ComPort = (MainStartup.AxMbaxp11)
            Case 12
                ComPort = (MainStartup.AxMbaxp12)
            Case 13
                ComPort = (MainStartup.AxMbaxp13)
            Case 14
                ComPort = (MainStartup.AxMbaxp14)
            Case 15
                ComPort = (MainStartup.AxMbaxp15)
            Case 16
                ComPort = (MainStartup.AxMbaxp16)
            Case 17
                ComPort = (MainStartup.AxMbaxp17)
            Case 18
                ComPort = (MainStartup.AxMbaxp18)
            Case 19
                ComPort = (MainStartup.AxMbaxp19)
            Case 20
                ComPort = (MainStartup.AxMbaxp20)
            Case 21
                ComPort = (MainStartup.AxMbaxp21)
            Case 22
                ComPort = (MainStartup.AxMbaxp22)
            Case 23
                ComPort = (MainStartup.AxMbaxp23)
            Case 24
                ComPort = (MainStartup.AxMbaxp24)
            Case 25
                ComPort = (MainStartup.AxMbaxp25)
            Case 26
                ComPort = (MainStartup.AxMbaxp26)
            Case 27
                ComPort = (MainStartup.AxMbaxp27)
            Case 28
                ComPort = (MainStartup.AxMbaxp28)
            Case 29
                ComPort = (MainStartup.AxMbaxp29)
            Case 30
                ComPort = (MainStartup.AxMbaxp30)
            Case 31
                ComPort = (MainStartup.AxMbaxp31)
            Case 32
                ComPort = (MainStartup.AxMbaxp32)
            Case 33
                ComPort = (MainStartup.AxMbaxp33)
            Case 34
                ComPort = (MainStartup.AxMbaxp34)
            Case 35
                ComPort = (MainStartup.AxMbaxp35)
            Case 36
                ComPort = (MainStartup.AxMbaxp36)
            Case 37
                ComPort = (MainStartup.AxMbaxp37)
            Case 38
                ComPort = (MainStartup.AxMbaxp38)
            Case 39
                ComPort = (MainStartup.AxMbaxp39)
            Case 40
                ComPort = (MainStartup.AxMbaxp40)
            Case 41
                ComPort = (MainStartup.AxMbaxp41)
            Case 42
                ComPort = (MainStartup.AxMbaxp42)
            Case 43
                ComPort = (MainStartup.AxMbaxp43)
            Case 44
                ComPort = (MainStartup.AxMbaxp44)
            Case 45
                ComPort = (MainStartup.AxMbaxp45)
            Case 46
                ComPort = (MainStartup.AxMbaxp46)
            Case 47
                ComPort = (MainStartup.AxMbaxp47)
            Case 48
                ComPort = (MainStartup.AxMbaxp48)
            Case 49
                ComPort = (MainStartup.AxMbaxp49)
            Case 50
                ComPort = (MainStartup.AxMbaxp50)
            Case Else
                MessageBox.Show("No meter channel is available for this address.")
                ' Nothing on the form has been changed yet at this point, so the list box, labels
                ' and progress bar keep whatever they showed before the click.
                Exit Sub
        End Select

        ' The short timeout applies only to the probing loops below, so an address with nothing
        ' listening costs little. It is raised to 5000 once the last subnet has been swept.
        ComPort.ConnectTimeout = 100
        ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")

        ' Set by a successful probe on any subnet. It alone chooses between the success and
        ' failure branches at the end.
        Dim FoundPM As Boolean = False
        IPAddressLstBx.Visible = False
        ' Clears entries from any earlier click, so the list holds only hosts found by this scan.
        IPAddressLstBx.Items.Clear()
        If IPLbl1.Visible = True Then
            IPAddrStrArr = (IPLbl1.Text).Split(".")

            ComPort.IPAddr1 = IPAddrStrArr(0)
            ComPort.IPAddr2 = IPAddrStrArr(1)
            ComPort.IPAddr3 = IPAddrStrArr(2)
            ' The label and progress bar are shown before the loop starts, and the same label is
            ' reused for every later subnet.
            ScanLbl1.Visible = True
            ScanLbl1.Text = "Scanning...in Progress"
            ScanLbl1.ForeColor = Color.Green
            ScanProgressBar1.Visible = True
            ' Starting at "0" keeps the host equal to the loop index. I=0 probes host 0 and I=254
            ' probes host 254, so host 255 is never tried.
            IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ' Value is set to I, up to 254. The progress bar's Maximum must therefore be
                    ' at least 254, since a WinForms ProgressBar throws
                    ' ArgumentOutOfRangeException for a Value above Maximum.
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ' A host counts as found only if IsConnected is True right after
                    ' OpenConnection. The connection is closed again on every pass, found or not,
                    ' before the next host is tried.
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        ' The first three parts of each entry are read back from the control's
                        ' IPAddr properties and the fourth comes from IPAddrStr, giving text such
                        ' as 192.168.1.7. The success branch later splits this text on dots.
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    ' The next host is derived from the text, not from I: "7" is parsed to 7,
                    ' incremented to 8 and written back as "8". After host 254 the text is left at
                    ' "255".
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
        End If
        'Check the 3rd other possible modbus TCP SLAVE devices
        If IPlbl2.Visible = True Then
            ' The second subnet is scanned only when IPEqual returns False for IPLbl1 against
            ' IPlbl2. IPLbl1's text is compared even if that label is hidden.
            If IPEqual(IPLbl1.Text, IPlbl2.Text) = False Then
                'Reset the ProgressBar to 0 - increment the value
                ScanProgressBar1.Value = 0
                'Reset the ComPort
                IPAddrStrArr = (IPlbl2.Text).Split(".")
                ' Same three-part rule as the first subnet. Only the first three octets change on
                ' the shared control, and the host is swept again.
                ComPort.IPAddr1 = IPAddrStrArr(0)
                ComPort.IPAddr2 = IPAddrStrArr(1)
                ComPort.IPAddr3 = IPAddrStrArr(2)
                'Reset the Scan label and the scan progress bar
                ScanLbl1.Visible = False
                ScanLbl1.Text = "Scanning...in Progress"
                ScanLbl1.ForeColor = Color.Green
                ScanProgressBar1.Visible = True
                ScanLbl1.Visible = True
                ' Needed for every subnet after the first: without this reset the host text would
                ' carry on from "255", left by the previous loop.
                IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
            End If
        End If
        'Check the 4th other possible modbus TCP SLAVE devices
        If IPLbl3.Visible = True Then
            ' The conditions are joined with And, not AndAlso, so IPEqual is called for every
            ' pair. The third subnet is scanned only when both comparisons return False.
            If (IPEqual(IPLbl1.Text, IPLbl3.Text) = False) And (IPEqual(IPlbl2.Text, IPLbl3.Text) = False) Then
                'Reset the ProgressBar to 0 - increment the value
                ScanProgressBar1.Value = 0
                'Reset the ComPort
                IPAddrStrArr = (IPLbl3.Text).Split(".")
                ComPort.IPAddr1 = (IPAddrStrArr(0))
                ComPort.IPAddr2 = (IPAddrStrArr(1))
                ComPort.IPAddr3 = (IPAddrStrArr(2))
                'Reset the Scan label and the scan progress bar
                ScanLbl1.Visible = True
                ScanLbl1.Text = "Scanning...in Progress"
                ScanLbl1.ForeColor = Color.Green
                ScanProgressBar1.Visible = True
                IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
            End If
        End If
        'Check the 5th other possible modbus TCP SLAVE devices
        If IPLbl4.Visible = True Then
            ' The fourth label is checked against all three earlier labels. From this block on,
            ' the list box is also made visible as soon as a host answers.
            If (IPEqual(IPLbl1.Text, IPLbl4.Text) = False) And (IPEqual(IPlbl2.Text, IPLbl4.Text) = False) And (IPEqual(IPLbl3.Text, IPLbl4.Text) = False) Then
                'Reset the ProgressBar to 0 - increment the value
                ScanProgressBar1.Value = 0
                'Reset the ComPort
                IPAddrStrArr = (IPLbl4.Text).Split(".")
                ComPort.IPAddr1 = (IPAddrStrArr(0))
                ComPort.IPAddr2 = (IPAddrStrArr(1))
                ComPort.IPAddr3 = (IPAddrStrArr(2))
                'Reset the Scan label and the scan progress bar
                ScanLbl1.Visible = True
                ScanLbl1.Text = "Scanning...in Progress"
                ScanLbl1.ForeColor = Color.Green
                ScanProgressBar1.Visible = True
                IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        IPAddressLstBx.Visible = True
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
            End If
        End If
        'Check the 6th other possible modbus TCP SLAVE devices
        If IPLbl5.Visible = True Then
            ' The fifth subnet is skipped when IPEqual returns True against any of IPLbl1 to
            ' IPLbl4. Otherwise it is swept exactly like the others.
            If (IPEqual(IPLbl1.Text, IPLbl5.Text) = False) And (IPEqual(IPlbl2.Text, IPLbl5.Text) = False) And (IPEqual(IPLbl3.Text, IPLbl5.Text) = False) And (IPEqual(IPLbl4.Text, IPLbl5.Text) = False) Then
                'Reset the ProgressBar to 0 - increment the value
                ScanProgressBar1.Value = 0
                'Reset the ComPort
                IPAddrStrArr = (IPLbl5.Text).Split(".")
                ComPort.IPAddr1 = (IPAddrStrArr(0))
                ComPort.IPAddr2 = (IPAddrStrArr(1))
                ComPort.IPAddr3 = (IPAddrStrArr(2))
                'Reset the Scan label and the scan progress bar
                ScanLbl1.Visible = True
                ScanLbl1.Text = "Scanning...in Progress"
                ScanLbl1.ForeColor = Color.Green
                ScanProgressBar1.Visible = True
                IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        IPAddressLstBx.Visible = True
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
            End If
        End If
        'Check the 7th other possible modbus TCP SLAVE devices
        If IPLbl6.Visible = True Then
            ' Sixth and last subnet, compared against all five earlier labels. A seventh label
            ' would need another block with six comparisons.
            If (IPEqual(IPLbl1.Text, IPLbl6.Text) = False) And (IPEqual(IPlbl2.Text, IPLbl6.Text) = False) And (IPEqual(IPLbl3.Text, IPLbl6.Text) = False) And (IPEqual(IPLbl4.Text, IPLbl6.Text) = False) And (IPEqual(IPLbl5.Text, IPLbl6.Text) = False) Then
                'Reset the ProgressBar to 0 - increment the value
                ScanProgressBar1.Value = 0
                'Reset the ComPort
                IPAddrStrArr = (IPLbl6.Text).Split(".")
                ComPort.IPAddr1 = (IPAddrStrArr(0))
                ComPort.IPAddr2 = (IPAddrStrArr(1))
                ComPort.IPAddr3 = (IPAddrStrArr(2))
                'Reset the Scan label and the scan progress bar
                ScanLbl1.Visible = True
                ScanLbl1.Text = "Scanning...in Progress"
                ScanLbl1.ForeColor = Color.Green
                ScanProgressBar1.Visible = True
                IPAddrStr = "0"
                For I As Integer = 0 To 254
                    ScanProgressBar1.Value = I
                    ComPort.IPAddr4 = IPAddrStr
                    ComPort.OpenConnection()
                    If ComPort.IsConnected Then
                        IPAddressLstBx.Visible = True
                        IPAddressLstBx.Items.Add(ComPort.IPAddr1.ToString + "." + ComPort.IPAddr2.ToString + "." + ComPort.IPAddr3.ToString + "." + IPAddrStr)
                        FoundPM = True
                    End If
                    ComPort.CloseConnection()
                    Integer.TryParse(IPAddrStr, IPAddrNum)
                    IPAddrNum += 1
                    IPAddrStr = IPAddrNum.ToString
                Next
            End If
        End If
        ' Raised after all probing ends. It stays at 5000 on both the success and the failure
        ' paths.
        ComPort.ConnectTimeout = 5000
        If FoundPM Then
            'List box and label = visible = true
            If IPAddressLstBx.Items.Count > 0 Then
                For x = 0 To IPAddressLstBx.Items.Count - 1
                    Dim ItemStrArr() As String
                    IPAddressLstBx.SelectedIndex = x
                    ' Entries were built with three dots, so the split yields four parts and index
                    ' 3 is the host.
                    ItemStrArr = (IPAddressLstBx.SelectedItem.ToString).Split(".")
                    ComPort.IPAddr1 = (ItemStrArr(0))
                    ComPort.IPAddr2 = (ItemStrArr(1))
                    ComPort.IPAddr3 = (ItemStrArr(2))
                    ComPort.IPAddr4 = (ItemStrArr(3))
                    ' SelectedIndex was set to x just above, so this test holds on every pass. The
                    ' entry is written back with its own text.
                    If IPAddressLstBx.SelectedIndex > -1 Then
                        IPAddressLstBx.Items(IPAddressLstBx.SelectedIndex) = IPAddressLstBx.SelectedItem.ToString
                    End If
                Next
            End If
            ' The success text and the visible list tell the user to pick one of the found
            ' addresses.
            ScanLbl1.ForeColor = Color.Navy
            ScanLbl1.Text = "Success!" + vbCrLf + "PM IP Addresses Found!" + vbCrLf + "Select a PM below" + vbCrLf + "to connect to:"
            IPAddressLstBx.Visible = True
            ' Set only on this success path, once the list holds scan results.
            ListBoxFlag = True
            ' Clears the selection left by the loop above, so no entry stays highlighted until the
            ' user chooses one.
            IPAddressLstBx.SelectedIndex = -1
            ScanProgressBar1.Visible = False
        Else
            ' On this path ComPort keeps the last scanned subnet, with IPAddr4 at host "254", the
            ' final value written by the sweep.
            IPAddressLstBx.Visible = False

            ScanLbl1.Text = "No PM IP Addresses found!"
            ScanLbl1.ForeColor = Color.Red
            ' The thumbs-up picture and the connect label are hidden along with the progress bar,
            ' so only the red failure message remains.
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            ScanProgressBar1.Visible = False
        End If
    End Sub
End Class
