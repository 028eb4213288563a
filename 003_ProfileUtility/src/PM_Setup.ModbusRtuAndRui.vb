' Switches the form's communication panel between serial Modbus RTU, direct IP and RUI gateway
' modes, and for a chosen gateway binds one of the MainStartup AxMbaxp controls and gives it an IP
' address. The two check-box handlers and the "Add New RUI" branch of the gateway list handler
' each redo the same visibility layout, based on ModbusRTUCkBx, RuiCkBx and ScanErrorFlag. The
' gateway list handler picks a channel number, writes the label's IP address into the matching
' control, and passes it to CheckF4TConnection. A change of offset re-runs that handler by
' resetting and restoring the gateway selection. Errors are shown through ReadException, which
' joins the whole inner-exception chain.
Imports System.Net
Imports AxMBAXPLib


Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the text by recursion: the message, then a dashed separator and the inner exception's
    ''' text, down to the innermost. For example, an outer "A" with inner "B" gives "A", a newline,
    ''' "---------", a newline, then "B". The function name serves as the result variable, so the
    ''' call that passes an argument recurses.
    ''' </summary>
    Public Function ReadException(ByVal ex As Exception) As String
        ReadException = ex.Message
        If Not (ex.InnerException Is Nothing) Then
            ReadException = ReadException & vbNewLine & "---------" & vbNewLine & ReadException(ex.InnerException)
        End If
    End Function

    ''' <summary>
    ''' Lays out the serial or the IP controls. This handler, the "Add New RUI" branch below and the
    ''' unchecked branch of RuiCkBx_CheckedChanged each repeat this layout, so a change to one may
    ''' need to be made in all three.
    ''' </summary>
    Private Sub ModbusRTUCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles ModbusRTUCkBx.CheckedChanged

        If ModbusRTUCkBx.Checked Then
            SerialTitleLbl.Visible = True
            PCComLbl.Visible = True
            PortCmboBx.Visible = True
            BaudRateLbl.Visible = True
            ' Each time serial mode is turned on, the baud rate is set back to "9600", replacing
            ' any earlier choice.
            BaudRateCmboBx.SelectedItem = "9600"
            BaudRateCmboBx.Visible = True
            NetworkAddrBtn.Visible = True
            AddressLbl.Visible = True
            NetworkAddr.Visible = True

            IPNoteLbl.Visible = False
            IpInfoLbl.Visible = False
            IPLabel0.Visible = False
            IPLabelGrpBx.Visible = False
            IPLabel.Visible = False
            InfoLbl.Visible = False
            IPaddressBtn.Visible = False
            ScanBtn.Visible = False
            OrLbl.Visible = False
            ScanLbl1.Visible = False
            IPAddressLstBx.Visible = False
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False

            ' The title is set only on this branch; unchecking leaves the current text in place.
            CommsTitle.Text = "Configure Serial Communications"
        Else
            SerialTitleLbl.Visible = False
            PCComLbl.Visible = False
            PortCmboBx.Visible = False
            BaudRateLbl.Visible = False
            BaudRateCmboBx.Visible = False
            NetworkAddrBtn.Visible = False
            AddressLbl.Visible = False
            NetworkAddr.Visible = False
            IPaddressBtn.Visible = True
            IPLabel0.Visible = True
            IPLabel.Visible = True
            ' In gateway mode the scan controls stay hidden, so an address can only be typed in.
            If RuiCkBx.Checked Then
                ScanBtn.Visible = False
                OrLbl.Visible = False
                InfoLbl.Visible = False
            Else
                ScanBtn.Visible = True
                OrLbl.Visible = True
                InfoLbl.Visible = True
            End If
            ' The flag decides whether the address-list controls appear. When it is set, the whole
            ' scan area, its progress bar and its list stay hidden.
            If ScanErrorFlag = False Then
                IPNoteLbl.Visible = True
                IpInfoLbl.Visible = True
                IPLabel0.Visible = True
                IPLabelGrpBx.Visible = True
                IPLabel.Visible = True
                IPaddressBtn.Visible = True
                If RuiCkBx.Checked Then
                    ScanBtn.Visible = False
                    OrLbl.Visible = False
                    InfoLbl.Visible = False
                Else
                ScanBtn.Visible = True
                OrLbl.Visible = True
                InfoLbl.Visible = True
                End If

            Else
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanBtn.Visible = False
                ScanProgressBar1.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
            End If
        End If

    End Sub

    Private Sub RuiNameLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RuiNameLstBx.SelectedIndexChanged
        ' The default channel number is the grid's row count plus one. For example, a grid with 3
        ' rows gives 4, which selects AxMbaxp4 below. In RUI mode the number is replaced by the
        ' CommsArray entry.
        Dim DGVRowCount As Int16
        DGVRowCount = MainStartup.DataGridView1.RowCount + 1

        ' Index -1 arrives when the selection is cleared, including the clear done by
        ' OffsetLstBx_SelectedIndexChanged, and nothing happens then.
        If RuiNameLstBx.SelectedIndex <> -1 Then
            ScanBtn.Visible = False
            OrLbl.Visible = False
            ' "Add New RUI" is the special list entry that leads to the setup layout in the Else
            ' branch. Any other entry is an existing gateway.
            If RuiNameLstBx.SelectedItem.ToString() <> "Add New RUI" Then
                SerialTitleLbl.Visible = False
                PCComLbl.Visible = False
                PortCmboBx.Visible = False
                BaudRateLbl.Visible = False
                BaudRateCmboBx.Visible = False
                NetworkAddrBtn.Visible = False
                AddressLbl.Visible = False
                NetworkAddr.Visible = False
                InfoLbl.Visible = False
                IPaddressBtn.Visible = False
                IPLabel0.Visible = False
                IPLabel.Visible = False
                ModbusRTUCkBx.Visible = False
                IPNoteLbl.Visible = False
                IPLabelGrpBx.Visible = False
                IpInfoLbl.Visible = False
                OrLbl.Visible = False
                ScanBtn.Visible = False
                ScanProgressBar1.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False

                ' The list index is used directly in CommsArray, so CommsArray needs an entry at
                ' each index the list can select.
                SelectedRUI = CommsArray(RuiNameLstBx.SelectedIndex)

                ' Entries containing "Slave" stop here, once the controls are hidden and
                ' SelectedRUI is set.
                If RuiNameLstBx.SelectedItem.ToString().Contains("Slave") = False Then
                    ' Drops the first four characters of the entry and keeps the rest as the
                    ' address text. An entry shorter than four characters gives Substring a
                    ' negative length, and it throws.
                    IPLabel.Text = RuiNameLstBx.SelectedItem.ToString.Substring(4, (RuiNameLstBx.SelectedItem.ToString.Length - 4))

                    ' An offset must be chosen before a channel is bound. Without one, only the
                    ' prompt at the end appears.
                    If OffsetLstBx.SelectedIndex <> -1 Then

                        If RuiNameLstBx.SelectedIndex <> -1 Then
                            If RuiCkBx.Checked = True And (RuiNameLstBx.SelectedItem.ToString() <> "Add New RUI") Then
                                ' In RUI mode the channel number comes from the gateway's
                                ' CommsArray entry, converted to Int16, instead of the grid row
                                ' count.
                                DGVRowCount = CommsArray(RuiNameLstBx.SelectedIndex)
                            End If
                        Else
                            MessageBox.Show("Please select and RUI Gateway to use or a New RUI Gateway!")
                        End If

                        ' Only 1 to 50 match a case. Any other count has no channel, so the
                        ' message is shown and no address is assigned.
                        Select Case DGVRowCount
                            Case 1
                                ' Each case binds ComPort to the MainStartup control with the same
                                ' number. The address writes and the connection check below then
                                ' act on that control.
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
                            Case Else
                                MessageBox.Show("No meter channel is available for this address.")
                                Exit Sub
                        End Select
                        ' CheckLbl is shown only in direct PM mode, not for a gateway.
                        If RuiCkBx.Checked = False Then
                            CheckLbl.Visible = True
                        End If

                        Dim address As IPAddress = Nothing
                        ' TryParse also accepts forms such as "10.1" or IPv6 text. Those do not
                        ' split into four parts, so they are rejected here as well.
                        If Not IPAddress.TryParse(IPLabel.Text, address) OrElse IPLabel.Text.Split("."c).Length <> 4 Then
                            MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
                            Exit Sub
                        End If

                        Dim ipArray() As String
                        ' After the check above, this split always gives exactly four parts.
                        ipArray = IPLabel.Text.Split("."c)
                        ' This Try also covers PopulateIPAddresses and CheckF4TConnection; failures
                        ' other than address parsing show their own message.
                        Try
                            ComPort.IPAddr1 = CType(ipArray(0), Short)
                            ComPort.IPAddr2 = CType(ipArray(1), Short)
                            ComPort.IPAddr3 = CType(ipArray(2), Short)
                            ComPort.IPAddr4 = CType(ipArray(3), Short)
                            PopulateIPAddresses()

                            ' The local machine's host name heads the list of this PC's own
                            ' addresses.
                            Dim PCHost As String = My.Computer.Name
                            IPNoteLbl.Text = PCHost + vbNewLine & "List of IP Addresses" + vbNewLine & "on this PC:"

                            CheckF4TConnection(ComPort, IPLabel.Text)
                            ' The address list is hidden only after the connection check returns
                            ' without an exception.
                            IPAddressLstBx.Visible = False
                        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is IndexOutOfRangeException OrElse TypeOf ex Is OverflowException
                            MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                        Catch ex As Exception
                            ' Any other failure shows the full message chain, including inner
                            ' exceptions.
                            MessageBox.Show(ReadException(ex))
                        End Try

                    Else
                        MessageBox.Show("Please Select an Offset Value")
                    End If
                End If
            Else
                ' Setting up a new gateway shows the serial check box again and lays out the
                ' controls much as ModbusRTUCkBx_CheckedChanged does.
                ModbusRTUCkBx.Visible = True
                If ModbusRTUCkBx.Checked Then
                    SerialTitleLbl.Visible = True
                    PCComLbl.Visible = True
                    PortCmboBx.Visible = True
                    BaudRateLbl.Visible = True
                    ' As in the check-box handler, entering serial layout here resets the baud
                    ' rate to "9600".
                    BaudRateCmboBx.SelectedItem = "9600"
                    BaudRateCmboBx.Visible = True
                    NetworkAddrBtn.Visible = True
                    AddressLbl.Visible = True
                    NetworkAddr.Visible = True
                    IPNoteLbl.Visible = False
                    IpInfoLbl.Visible = False
                    IPLabel0.Visible = False
                    IPLabelGrpBx.Visible = False
                    IPLabel.Visible = False
                    InfoLbl.Visible = False
                    IPaddressBtn.Visible = False
                    ScanBtn.Visible = False
                    OrLbl.Visible = False
                    ScanLbl1.Visible = False
                    IPAddressLstBx.Visible = False
                    ThumbsUpPxBx.Visible = False
                    ConnectLbl.Visible = False
                    CommsTitle.Text = "Configure Serial Communications"
                Else
                    SerialTitleLbl.Visible = False
                    PCComLbl.Visible = False
                    PortCmboBx.Visible = False
                    BaudRateLbl.Visible = False
                    BaudRateCmboBx.Visible = False
                    NetworkAddrBtn.Visible = False
                    AddressLbl.Visible = False
                    NetworkAddr.Visible = False
                    InfoLbl.Visible = False
                    ' In IP layout on this path, InfoLbl stays hidden on both branches, unlike the
                    ' check-box handler.
                    IPaddressBtn.Visible = True
                    IPLabel0.Visible = True
                    IPLabel.Visible = True
                    If ScanErrorFlag = False Then
                        IPNoteLbl.Visible = True
                        IpInfoLbl.Visible = True
                        IPLabel0.Visible = True
                        IPLabelGrpBx.Visible = True
                        IPLabel.Visible = True
                        InfoLbl.Visible = False
                        IPaddressBtn.Visible = True
                        ' The scan button is offered only outside gateway mode.
                        If RuiCkBx.Checked = False Then
                            ScanBtn.Visible = True
                            OrLbl.Visible = True
                        End If
                    Else
                        ' After a scan error, the scan area is hidden, as it is in the other two
                        ' layout handlers.
                        IPNoteLbl.Visible = False
                        IPLabelGrpBx.Visible = False
                        IpInfoLbl.Visible = False
                        OrLbl.Visible = False
                        ScanBtn.Visible = False
                        ScanProgressBar1.Visible = False
                        ScanLbl1.Visible = False
                        IPAddressLstBx.Visible = False
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Switches between gateway mode and direct PM mode. The same buttons and labels get RUI or PM
    ''' wording, so the text is set on both branches.
    ''' </summary>
    Private Sub RuiCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles RuiCkBx.CheckedChanged


        ' In gateway mode every serial and IP control starts hidden. Only the offset and gateway
        ' lists are shown, and the other controls wait for a gateway to be chosen.
        If RuiCkBx.Checked Then
            SerialTitleLbl.Visible = False
            PCComLbl.Visible = False
            PortCmboBx.Visible = False
            BaudRateLbl.Visible = False
            BaudRateCmboBx.Visible = False
            NetworkAddrBtn.Visible = False
            AddressLbl.Visible = False
            NetworkAddr.Visible = False
            IPNoteLbl.Visible = False
            IpInfoLbl.Visible = False
            IPLabel0.Visible = False
            IPLabelGrpBx.Visible = False
            IPLabel.Visible = False
            InfoLbl.Visible = False
            IPaddressBtn.Visible = False
            ScanBtn.Visible = False
            OrLbl.Visible = False
            ScanLbl1.Visible = False
            IPAddressLstBx.Visible = False
            ThumbsUpPxBx.Visible = False
            ConnectLbl.Visible = False
            ' The serial check box is hidden, so serial mode cannot be chosen while the gateway
            ' box is checked.
            ModbusRTUCkBx.Visible = False
            OffsetLbl.Visible = True
            OffsetLstBx.Visible = True
            RuiNameLbl.Visible = True
            RuiNameLstBx.Visible = True
            ScanBtn.Visible = False
            OrLbl.Visible = False
            IPaddressBtn.Text = "Enter RUI" + vbNewLine + "IP Address"
            IPLabel0.Text = "Current RUI" + vbNewLine + "IP Address"
            InfoLbl.Visible = False
            RUIInfoLbl.Visible = True
            ' The 1-247 range shown in the button text is only wording here. No check in this
            ' handler enforces it.
            NetworkAddrBtn.Text = "Enter RUI Address (1-247)"
            AddressLbl.Text = "Current RUI Address"
        Else
            ' Leaving gateway mode restores the PM wording and brings back the serial check box.
            ' The layout is then rebuilt from its state.
            IPaddressBtn.Text = "Enter PM" + vbNewLine + "IP Address"
            IPLabel0.Text = "Current PM" + vbNewLine + "IP Address"
            InfoLbl.Visible = True
            OffsetLbl.Visible = False
            OffsetLstBx.Visible = False
            RuiNameLbl.Visible = False
            RuiNameLstBx.Visible = False
            RUIInfoLbl.Visible = False
            NetworkAddrBtn.Text = "Enter PM Address (1-247)"
            AddressLbl.Text = "Current PM Address"
            ModbusRTUCkBx.Visible = True
            ' This serial layout matches ModbusRTUCkBx_CheckedChanged, including the "9600" reset.
            If ModbusRTUCkBx.Checked Then
                SerialTitleLbl.Visible = True
                PCComLbl.Visible = True
                PortCmboBx.Visible = True
                BaudRateLbl.Visible = True
                BaudRateCmboBx.SelectedItem = "9600"
                BaudRateCmboBx.Visible = True
                NetworkAddrBtn.Visible = True
                AddressLbl.Visible = True
                NetworkAddr.Visible = True
                IPNoteLbl.Visible = False
                IpInfoLbl.Visible = False
                IPLabel0.Visible = False
                IPLabelGrpBx.Visible = False
                IPLabel.Visible = False
                InfoLbl.Visible = False
                IPaddressBtn.Visible = False
                ScanBtn.Visible = False
                OrLbl.Visible = False
                ScanLbl1.Visible = False
                IPAddressLstBx.Visible = False
                ThumbsUpPxBx.Visible = False
                ConnectLbl.Visible = False
                CommsTitle.Text = "Configure Serial Communications"
            Else
                SerialTitleLbl.Visible = False
                PCComLbl.Visible = False
                PortCmboBx.Visible = False
                BaudRateLbl.Visible = False
                BaudRateCmboBx.Visible = False
                NetworkAddrBtn.Visible = False
                AddressLbl.Visible = False
                NetworkAddr.Visible = False
                ' This branch runs only when RuiCkBx is unchecked, so the test passes each time it
                ' is reached.
                If RuiCkBx.Checked = False Then
                    InfoLbl.Visible = True
                End If
                IPaddressBtn.Visible = True
                IPLabel0.Visible = True
                IPLabel.Visible = True
                ScanBtn.Visible = True
                OrLbl.Visible = True
                ' When no scan error is recorded, the scan and information controls are shown.
                ' Otherwise the scan area is hidden, which also undoes the ScanBtn and OrLbl
                ' settings made just above.
                If ScanErrorFlag = False Then
                    IPNoteLbl.Visible = True
                    IpInfoLbl.Visible = True
                    IPLabel0.Visible = True
                    IPLabelGrpBx.Visible = True
                    IPLabel.Visible = True
                    InfoLbl.Visible = True
                    IPaddressBtn.Visible = True
                    ScanBtn.Visible = True
                    OrLbl.Visible = True
                Else
                    IPNoteLbl.Visible = False
                    IPLabelGrpBx.Visible = False
                    IpInfoLbl.Visible = False
                    OrLbl.Visible = False
                    ScanBtn.Visible = False
                    ScanProgressBar1.Visible = False
                    ScanLbl1.Visible = False
                    IPAddressLstBx.Visible = False
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-runs the gateway list handler with the new offset, so the channel and address are bound
    ''' again.
    ''' </summary>
    Private Sub OffsetLstBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OffsetLstBx.SelectedIndexChanged
        Dim TempIndex As Integer

        If (RuiNameLstBx.SelectedIndex <> -1) Then
            TempIndex = RuiNameLstBx.SelectedIndex
            ' Assigning the same index again would not raise SelectedIndexChanged, so the index is
            ' first cleared and then restored. The clear does nothing, because that handler
            ' ignores -1. The restore then runs the full binding and connection check.
            RuiNameLstBx.SelectedIndex = -1
            RuiNameLstBx.SelectedIndex = TempIndex
        Else
            ' Without a chosen gateway, changing the offset only shows this prompt.
            MessageBox.Show("Please Select an RUI Gateway")
        End If
    End Sub

    Private Sub UnitsTxBx1_TextChanged(sender As Object, e As EventArgs) Handles UnitsTxBx1.TextChanged
        ' Only the exact texts "F" and "C" match. Writing "°F" raises TextChanged again, and that
        ' text no longer matches, so the handler does not loop. Text such as "f" or "°F" typed by
        ' hand is left as it is.
        If UnitsTxBx1.Text = "F" Or UnitsTxBx1.Text = "C" Then
            ' ChrW takes a Unicode code point; U+00B0 is the degree sign on every code page.
            UnitsTxBx1.Text = ChrW(176) & UnitsTxBx1.Text
        End If
    End Sub

    Private Sub UnitsTxBx2_TextChanged(sender As Object, e As EventArgs) Handles UnitsTxBx2.TextChanged
        ' Same rule as UnitsTxBx1: an exact "F" or "C" gets the degree sign in front, and the
        ' second TextChanged it causes makes no further change.
        If UnitsTxBx2.Text = "F" Or UnitsTxBx2.Text = "C" Then
            UnitsTxBx2.Text = ChrW(176) & UnitsTxBx2.Text
        End If
    End Sub

End Class
