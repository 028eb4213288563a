''' <summary>
''' Reads a temperature-scale register and 24 per-channel unit codes from a device over Modbus TCP
''' through an ActiveX Modbus control, then shows a unit label for each channel on a setup form. The
''' shared method applies a license key once per process using a flag on MainStartup. It copies the
''' form's dotted IP text into the control's four address parts and opens the connection only if it
''' is closed. Every read follows the same order: ReadHoldingRegisters, UpdateOnce(0), a wait in
''' WaitFor.F4CommOK, then a copy from Register(0, 0). All 24 codes are gathered before any text box
''' changes.
''' </summary>
Public Class GetD4T
    ''' <summary>
    ''' Reads the unit setting of 24 channels over Modbus TCP and writes a label for each into
    ''' UnitsTxBx1 to UnitsTxBx24.
    ''' </summary>
    Public Shared Sub Units(ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal D4TSetup As D4TSetup)
        ' Set once from register 6730 before the channel loop; every channel whose code is 95
        ' shows this same text, so the scale cannot differ between channels.
        Dim Degrees As String = ""
        ' One raw unit code per channel, index 0 to 23 feeding boxes 1 to 24; the array is filled
        ' completely before the first box is written, so an exception during the reads leaves
        ' every box unchanged.
        Dim Character(0 To 23) As Integer
        ' Register spacing between neighbouring channels inside a group of four; index 2 gives
        ' 27594 + 2 x 110 = 27814, the address of channel 3.
        Dim ChannelOffset As Integer = 110
        ' Each index from 0 to 23 matches exactly one of the six range tests in the loop, so this
        ' starting zero is never used as a read address.
        Dim D4TAddress As Integer = 0

        ' The result of this call is discarded; whether to open the connection is decided later by
        ' the IsConnected test before OpenConnection.
        ComPort.IsConnected()
        ' The license key is applied once per process; the shared flag skips it on later calls.
        If Not MainStartup.LicenseFlag Then
            ' If this call throws, the flag below is never set, so a later call tries the license
            ' again.
            ComPort.LicenseKey("YOUR-LICENSE-KEY")
            ' The flag is shared state on MainStartup, so any other code that sets or reads it
            ' affects whether this step runs again.
            MainStartup.LicenseFlag = True
        End If

        ComPort.ConnectTimeout = 5000 ' 5000 milliseconds = 5 seconds.


        ' Split returns one element per dot-separated part, so text with fewer than three dots
        ' gives fewer than four elements, and indexing past the end throws
        ' IndexOutOfRangeException, which lands in the Catch.
        Dim IpAdd() As String
        ' An address without four dot-separated numbers is reported, and the method returns
        ' without connecting or reading.
        IpAdd = D4TSetup.IPLabel.Text.Split(".")
        Try
            ' Integer.Parse throws FormatException on an empty or non-numeric part, such as the
            ' empty last part from text ending in a dot, and OverflowException on a number too
            ' large for Integer; the Catch takes both.
            ComPort.IPAddr1 = Integer.Parse(IpAdd(0))
            ComPort.IPAddr2 = Integer.Parse(IpAdd(1))
            ComPort.IPAddr3 = Integer.Parse(IpAdd(2))
            ' If a later part fails, the parts already assigned above stay on the control, because
            ' nothing resets them in the Catch.
            ComPort.IPAddr4 = Integer.Parse(IpAdd(3))
            ComPort.ConnectTimeout = 5000 ' 5000 milliseconds = 5 seconds.
            ' The connection type is set only after all four parts parse, so a bad address never
            ' reaches this setting on this call.
            ComPort.Connection = MBAXPLib.enumConnection.TCP_IP
        Catch
            ' The bare Catch takes any exception from the Try, so a failure in a property setter
            ' shows this same address message.
            MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
            ' Leaving here skips every read, so all 24 boxes keep their previous text.
            Exit Sub
        End Try

        ComPort.IsConnected() 'Added to make sure we are connected before we read the register
        ' Opens only when not connected, so repeated calls reuse the open connection.
        If ComPort.IsConnected = False Then ComPort.OpenConnection()

        ComPort.IsConnected() 'Added to make sure we are connected before we read the register
        ' The value in register 6730 picks the temperature label used for every channel below.
        ComPort.ReadHoldingRegisters(0, 1, 6730, 1, MainStartup.UpdateRate0) 'read the register..
        ' The value is copied out of Register(0, 0) only after the wait below, and the loop
        ' repeats this same read, update, wait and copy order for every channel.
        ComPort.UpdateOnce(0)


        'Wait for the communication to complete.
        WaitFor.F4CommOK(ComPort)


        ' 15 selects Celsius and any other value Fahrenheit. Chr(176) is the degree sign in the
        ' usual Windows ANSI code page.
        If ComPort.Register(0, 0) = 15 Then
            Degrees = Chr(176) & "C"
        Else
            ' Every value other than 15, for example 0 or 16, gives the Fahrenheit label.
            Degrees = Chr(176) & "F"
        End If

        'Get the D4T Units
        For A As Integer = 0 To 23
            ' Each group of four starts 440 (4 x 110) after the previous one, so the address is
            ' always 27594 + A x 110; channel index 5 gives 28144.
            If A >= 0 And A < 4 Then D4TAddress = 27594 + (A * ChannelOffset)
            If A > 3 And A < 8 Then D4TAddress = 28034 + ((A - 4) * ChannelOffset)
            If A > 7 And A < 12 Then D4TAddress = 28474 + ((A - 8) * ChannelOffset)
            If A > 11 And A < 16 Then D4TAddress = 28914 + ((A - 12) * ChannelOffset)
            If A > 15 And A < 20 Then D4TAddress = 29354 + ((A - 16) * ChannelOffset)
            If A > 19 And A < 24 Then D4TAddress = 29794 + ((A - 20) * ChannelOffset)
            ' Trace for A = 13: it falls in the range 12 to 15, so the address is 28914 + (13 -
            ' 12) x 110 = 29024, which is channel 14.
            ComPort.ReadHoldingRegisters(0, 1, D4TAddress, 1, MainStartup.UpdateRate0) 'read the D4T unit address
            ' UpdateOnce runs once per channel, so together with the read of register 6730 the
            ' method performs 25 read, update and wait cycles in all.
            ComPort.UpdateOnce(0)
            'Wait for the communication to complete.
            WaitFor.F4CommOK(ComPort)

            ' Each result is taken from Register(0, 0), so it is copied out here before the next
            ' read reuses that slot.
            Character(A) = ComPort.Register(0, 0)
        Next


        ' Codes not listed leave a box's previous text unchanged. Channel 1, address 27594, fills
        ' UnitsTxBx1.
        Select Case Character(0)
            ' The same six-way table is repeated for all 24 boxes: 62 gives Off, 95 the degree
            ' label, 56 mV, 104 V, 112 mA, and 113, 114 or 155 ohm. Changing a label means editing
            ' each of the 24 blocks alike.
            Case 62
                D4TSetup.UnitsTxBx1.Text = "Off"
            Case 95
                ' The text here depends on register 6730; this channel's own code only selects
                ' case 95.
                D4TSetup.UnitsTxBx1.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx1.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx1.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx1.Text = "mA"
            Case 113, 114, 155
                ' Three codes share this text, so the box alone does not show which of 113, 114 or
                ' 155 was read.
                D4TSetup.UnitsTxBx1.Text = "ohm"
        End Select

        ' Channel 2, address 27704.
        Select Case Character(1)
            Case 62
                D4TSetup.UnitsTxBx2.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx2.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx2.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx2.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx2.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx2.Text = "ohm"
        End Select

        ' Channel 3, address 27814.
        Select Case Character(2)
            Case 62
                D4TSetup.UnitsTxBx3.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx3.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx3.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx3.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx3.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx3.Text = "ohm"
        End Select

        ' Channel 4, address 27924, the last of the first group.
        Select Case Character(3)
            Case 62
                D4TSetup.UnitsTxBx4.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx4.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx4.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx4.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx4.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx4.Text = "ohm"
        End Select

        ' Channel 5, address 28034, starts the second group.
        Select Case Character(4)
            Case 62
                D4TSetup.UnitsTxBx5.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx5.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx5.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx5.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx5.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx5.Text = "ohm"
        End Select

        ' Channel 6, address 28144.
        Select Case Character(5)
            Case 62
                D4TSetup.UnitsTxBx6.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx6.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx6.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx6.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx6.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx6.Text = "ohm"
        End Select

        ' Channel 7, address 28254.
        Select Case Character(6)
            Case 62
                D4TSetup.UnitsTxBx7.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx7.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx7.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx7.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx7.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx7.Text = "ohm"
        End Select

        ' Channel 8, address 28364.
        Select Case Character(7)
            Case 62
                D4TSetup.UnitsTxBx8.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx8.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx8.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx8.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx8.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx8.Text = "ohm"
        End Select
        ' Channel 9, address 28474, starts the third group.
        Select Case Character(8)
            Case 62
                D4TSetup.UnitsTxBx9.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx9.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx9.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx9.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx9.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx9.Text = "ohm"
        End Select

        ' Channel 10, address 28584.
        Select Case Character(9)
            Case 62
                ' A channel that shows Off still had its address read like the others, because the
                ' loop skips no index.
                D4TSetup.UnitsTxBx10.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx10.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx10.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx10.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx10.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx10.Text = "ohm"
        End Select

        ' Channel 11, address 28694.
        Select Case Character(10)
            Case 62
                D4TSetup.UnitsTxBx11.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx11.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx11.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx11.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx11.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx11.Text = "ohm"
        End Select

        ' Channel 12, address 28804.
        Select Case Character(11)
            Case 62
                D4TSetup.UnitsTxBx12.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx12.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx12.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx12.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx12.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx12.Text = "ohm"
        End Select

        ' Channel 13, address 28914, starts the fourth group.
        Select Case Character(12)
            Case 62
                D4TSetup.UnitsTxBx13.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx13.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx13.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx13.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx13.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx13.Text = "ohm"
        End Select

        ' Channel 14, address 29024.
        Select Case Character(13)
            ' Index 13, traced in the loop above, lands here as channel 14 at address 29024.
            Case 62
                D4TSetup.UnitsTxBx14.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx14.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx14.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx14.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx14.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx14.Text = "ohm"
        End Select

        ' Channel 15, address 29134.
        Select Case Character(14)
            Case 62
                D4TSetup.UnitsTxBx15.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx15.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx15.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx15.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx15.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx15.Text = "ohm"
        End Select

        ' Channel 16, address 29244.
        Select Case Character(15)
            Case 62
                D4TSetup.UnitsTxBx16.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx16.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx16.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx16.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx16.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx16.Text = "ohm"
        End Select

        ''To get the second D4T units
        Select Case Character(16)
            ' Channel 17, address 29354, starts the fifth group; boxes 17 to 24 use the same code
            ' table as boxes 1 to 16.
            Case 62
                D4TSetup.UnitsTxBx17.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx17.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx17.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx17.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx17.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx17.Text = "ohm"
        End Select

        ' Channel 18, address 29464; channel 17 above used 29354.
        Select Case Character(17)
            Case 62
                D4TSetup.UnitsTxBx18.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx18.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx18.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx18.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx18.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx18.Text = "ohm"
        End Select

        ' Channel 19, address 29574.
        Select Case Character(18)
            Case 62
                D4TSetup.UnitsTxBx19.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx19.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx19.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx19.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx19.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx19.Text = "ohm"
        End Select

        ' Channel 20, address 29684.
        Select Case Character(19)
            Case 62
                D4TSetup.UnitsTxBx20.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx20.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx20.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx20.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx20.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx20.Text = "ohm"
        End Select

        ' Channel 21, address 29794, starts the last group.
        Select Case Character(20)
            Case 62
                D4TSetup.UnitsTxBx21.Text = "Off"
            Case 95
                ' Channel 21 shares the one Degrees string with channel 1, so both show the same
                ' scale.
                D4TSetup.UnitsTxBx21.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx21.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx21.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx21.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx21.Text = "ohm"
        End Select

        ' Channel 22, address 29904.
        Select Case Character(21)
            Case 62
                D4TSetup.UnitsTxBx22.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx22.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx22.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx22.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx22.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx22.Text = "ohm"
        End Select


        ' Channel 23, address 30014.
        Select Case Character(22)
            Case 62
                D4TSetup.UnitsTxBx23.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx23.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx23.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx23.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx23.Text = "mA"
            Case 113, 114, 155
                D4TSetup.UnitsTxBx23.Text = "ohm"
        End Select


        ' Channel 24, address 30124, the highest address read.
        Select Case Character(23)
            Case 62
                D4TSetup.UnitsTxBx24.Text = "Off"
            Case 95
                D4TSetup.UnitsTxBx24.Text = Degrees
            Case 56
                D4TSetup.UnitsTxBx24.Text = "mV"
            Case 104
                D4TSetup.UnitsTxBx24.Text = "V"
            Case 112
                D4TSetup.UnitsTxBx24.Text = "mA"
            Case 113, 114, 155
                ' This is the final assignment. The method ends without closing the connection, so
                ' on the next call the IsConnected test can skip OpenConnection.
                D4TSetup.UnitsTxBx24.Text = "ohm"
        End Select

    End Sub

End Class
