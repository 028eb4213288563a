' Registers a networked controller reached over a serial COM port, and keeps the process-value
' unit boxes and the Y-axis labels of ControlMain's chart in step with the form. The serial button
' checks the Modbus address and the port and numbers the new entry one past the rows already in
' MainStartup's grid. It then fills the shared SetupInfoTemp record, passes it with that number to
' StoreSetupInfo.SaveValues, and hands it, with ComPort and the form's other shared objects, to
' SelectForm.Used and then CheckF4TConnection. CheckPV1PV2 copies each controller slot's unit
' label to whichever PV units box its SP label names, adding a degree sign to a bare F or C.
' Changing the input scale writes the index into SetupInfoTemp and sets decimal places on both
' chart Y axes, but only once SetupInfoTemp exists. SetCommsMainSetupInfo maps the grid row count
' to MainStartup's matching numbered comms control, setup record and Main1 instance, returning
' them through its ByRef arguments.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Property bag only: each property reads or writes its backing field with no checking, so any
    ''' integer, including a negative code, is accepted and stored as given.
    ''' </summary>
    Private Class ConnectionSettings
        Private _BaudRate As Integer
        ''' <summary>
        ''' BaudRate, NetworkAddress, ComPortNumber and DelayBetweenPoll have no initializer, so
        ''' they start at 0, and IPAddress starts as Nothing.
        ''' </summary>
        Private _ProtocolMode As Integer = 0
        Private _Parity As Integer = 0 'N
        Private _StopBits As Integer = 0 '1 stop bit
        Private _DataBits As Integer = 1 '8 data bits
        Private _NetworkAddress As Integer
        Private _ComPortNumber As Integer
        Private _IPAddress As String
        Private _DelayBetweenPoll As Integer
        Public Property BaudRate() As Integer
            Get
                Return _BaudRate
            End Get
            Set(ByVal value As Integer)
                _BaudRate = value
            End Set
        End Property
        Public Property ProtocolMode() As Integer
            Get
                Return _ProtocolMode
            End Get
            Set(ByVal value As Integer)
                _ProtocolMode = value
            End Set
        End Property
        Public Property Parity() As Integer
            Get
                Return _Parity
            End Get
            Set(ByVal value As Integer)
                _Parity = value
            End Set
        End Property
        Public Property StopBits() As Integer
            Get
                Return _StopBits
            End Get
            Set(ByVal value As Integer)
                _StopBits = value
            End Set
        End Property
        Public Property DataBits() As Integer
            Get
                Return _DataBits
            End Get
            Set(ByVal value As Integer)
                _DataBits = value
            End Set
        End Property
        Public Property NetworkAddress() As Integer
            Get
                Return _NetworkAddress
            End Get
            Set(ByVal value As Integer)
                _NetworkAddress = value
            End Set
        End Property
        Public Property ComPortNumber() As Integer
            Get
                Return _ComPortNumber
            End Get
            Set(ByVal value As Integer)
                _ComPortNumber = value
            End Set
        End Property
        Public Property IPAddress() As String
            Get
                Return _IPAddress
            End Get
            Set(ByVal value As String)
                _IPAddress = value
            End Set
        End Property
        Public Property DelayBetweenPoll() As Integer
            Get
                Return _DelayBetweenPoll
            End Get
            Set(ByVal value As Integer)
                _DelayBetweenPoll = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Runs four identical blocks, one per controller slot 1 to 4. In each block the slot's SP
    ''' label is searched for "is connected", a line break and "to SPn" for n from 1 to 4, and every
    ''' match copies that slot's unit text into the units box for PVn. The slots are processed in
    ''' order, so if two SP labels name the same SP, the unit from the higher-numbered slot is the
    ''' one left in the box.
    ''' </summary>
    Private Sub CheckPV1PV2()
        ' The search text includes vbCrLf, so the label must break the line exactly between
        ' "connected" and "to"; a space there, or a lone line feed, does not match.
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP1") Then
            ' A bare "F" or "C" gets Chr(176), the degree sign, in front of it; any other unit
            ' text, such as "%", is copied unchanged.
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text Else PV1UnitsTxBx.Text = CntrlUnitLbl1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP2") Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text Else PV2UnitsTxBx.Text = CntrlUnitLbl1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP3") Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text Else PV3UnitsTxBx.Text = CntrlUnitLbl1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP4") Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text Else PV4UnitsTxBx.Text = CntrlUnitLbl1.Text
        End If
        ' The slot's own unit label is rewritten only after all four PV checks have read it. On a
        ' second run the label already holds the degree form, fails the "F"/"C" test and is copied
        ' as it stands through the Else branch, so repeated calls give the same result.
        If CntrlUnitLbl1.Text = "F" Then CntrlUnitLbl1.Text = Chr(176) & "F"
        If CntrlUnitLbl1.Text = "C" Then CntrlUnitLbl1.Text = Chr(176) & "C"

        ' Slot 2 repeats the slot 1 logic with SPLbl2 and CntrlUnitLbl2; a match here overwrites
        ' anything slot 1 put in the same PV box.
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP1") Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text Else PV1UnitsTxBx.Text = CntrlUnitLbl2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP2") Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text Else PV2UnitsTxBx.Text = CntrlUnitLbl2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP3") Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text Else PV3UnitsTxBx.Text = CntrlUnitLbl2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP4") Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text Else PV4UnitsTxBx.Text = CntrlUnitLbl2.Text
        End If
        If CntrlUnitLbl2.Text = "F" Then CntrlUnitLbl2.Text = Chr(176) & "F"
        If CntrlUnitLbl2.Text = "C" Then CntrlUnitLbl2.Text = Chr(176) & "C"

        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP1") Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text Else PV1UnitsTxBx.Text = CntrlUnitLbl3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP2") Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text Else PV2UnitsTxBx.Text = CntrlUnitLbl3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP3") Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text Else PV3UnitsTxBx.Text = CntrlUnitLbl3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP4") Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text Else PV4UnitsTxBx.Text = CntrlUnitLbl3.Text
        End If
        If CntrlUnitLbl3.Text = "F" Then CntrlUnitLbl3.Text = Chr(176) & "F"
        If CntrlUnitLbl3.Text = "C" Then CntrlUnitLbl3.Text = Chr(176) & "C"

        ' Slot 4 runs last, so its matches override those of all earlier slots.
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP1") Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text Else PV1UnitsTxBx.Text = CntrlUnitLbl4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP2") Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text Else PV2UnitsTxBx.Text = CntrlUnitLbl4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP3") Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text Else PV3UnitsTxBx.Text = CntrlUnitLbl4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP4") Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text Else PV4UnitsTxBx.Text = CntrlUnitLbl4.Text
        End If
        If CntrlUnitLbl4.Text = "F" Then CntrlUnitLbl4.Text = Chr(176) & "F"
        If CntrlUnitLbl4.Text = "C" Then CntrlUnitLbl4.Text = Chr(176) & "C"
    End Sub

    ''' <summary>
    ''' Adds one serially connected controller. Nothing is written until the address check and the
    ''' port check both pass; either failure shows a message and returns with SetupInfoTemp and the
    ''' name box unchanged.
    ''' </summary>
    Private Sub SerialBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SerialBtn.Click
        ' The address must parse as a Short, from -32768 to 32767, so "70000" or "12a" falls to
        ' the Else branch and its message. Passing Nothing discards the parsed value, which is
        ' converted again further down.
        If NetworkAddr.Text <> "" AndAlso Short.TryParse(NetworkAddr.Text, Nothing) Then
            If PortCmboBx.SelectedItem Is Nothing Then
                MessageBox.Show("Please select a COM port")
                Exit Sub
            End If
            'Port Check
            Dim portstring As String = ""
            Dim Port As Integer = 0
            ' The new controller's number is one past the grid's current row count, so with 2 rows
            ' already listed f is 3. This single value feeds the default name, the slave label,
            ' F4tNumber and the number passed to SaveValues.
            Dim f As Short = MainStartup.DataGridView1.RowCount + 1
            ' Called with f before any field below is set; the assignments that follow act on
            ' whatever SetupInfoTemp refers to after this call returns.
            AddComm.ToArray(SetupInfoTemp, f, Me)
            'add 1 to setupinfotemp arraysize and start for F4T Default Name
            If NameTxtBx.Text = "F4T Name" Then
                NameTxtBx.Text = "F4T Name " + f.ToString
            End If

            ' The address was checked above to parse as an Int16, the rule Convert.ToInt16 applies.
            SetupInfoTemp.NetworkAddr = Convert.ToInt16(NetworkAddr.Text)
            ' CType turns the Short into its decimal text, so f = 3 stores "Slave #: 3".
            SetupInfoTemp.IPAddress = "Slave #: " + CType(f, String) 'record channel number as IPAddress
            ' A port must be selected and listed as "COM" plus digits, so "COM3" gives "3". A
            ' missing selection is handled above. If what remains is not a number, the Integer
            ' conversion below throws.
            portstring = PortCmboBx.SelectedItem.ToString.Replace("COM", "")
            SetupInfoTemp.ComType = True
            ' PortCheck receives the numeric port, for example 3 from "COM3"; a non-zero result is
            ' kept as ComPortNumber, while 0 takes the Else branch.
            Port = Duplicate.PortCheck(CType(portstring, Integer))
            If Port <> 0 Then
                SetupInfoTemp.ComPortNumber = Port
            Else
                SetupInfoTemp.ComPort = f
            End If
            SetupInfoTemp.F4ChannelNumber = 0
            ' F4tNumber carries f forward: it is the number given to SaveValues and, as text, to
            ' SelectForm.Used.
            SetupInfoTemp.F4tNumber = f 'For multiport
            'end of multiport changes
            SetupInfoTemp.ComPort = portstring

            ' Saving happens after every field above is filled and before the shared objects are
            ' handed on, so the saved record already holds the address, slave label, port and
            ' F4tNumber.
            StoreSetupInfo.SaveValues(SetupInfoTemp, SetupInfoTemp.F4tNumber)

            ' Passes the new number as text, for example "3", together with this form's shared
            ' fields; the ComPort and SetupInfoTemp then given to CheckF4TConnection are whatever
            ' those fields hold after this call.
            SelectForm.Used(SetupInfoTemp.F4tNumber.ToString, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            ' The address goes on as the raw text from the box, not the converted Short, so "007"
            ' is passed as typed while SetupInfoTemp.NetworkAddr holds 7.
            CheckF4TConnection(ComPort, NetworkAddr.Text, SetupInfoTemp)
            Exit Sub
        Else
            MessageBox.Show("Please enter a valid Modbus address for the networked Controller")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Keeps the scale index stored in SetupInfoTemp and the Y-axis label format of ControlMain's
    ''' chart in step with the combo box.
    ''' </summary>
    Private Sub InputScaleCmBx_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InputScaleCmBx.SelectedIndexChanged
        ' The empty branch makes the handler do nothing while SetupInfoTemp is Nothing, so a
        ' change made before a setup record exists neither stores the index nor touches the chart,
        ' rather than throwing on the assignment below.
        If SetupInfoTemp Is Nothing Then

        Else
            ' The raw index is stored before the Select Case, so an index outside 0 to 3, such as
            ' -1 when the selection is cleared, is still saved while both axis formats stay as
            ' they were.
            SetupInfoTemp.InputScale = InputScaleCmBx.SelectedIndex

            ' Each step adds one zero after the point: index 0 gives "{0}" and index 3 gives
            ' "{0.000}". Y and Y2 receive the same format in every case, and only ChartAreas(0) is
            ' changed.
            Select Case InputScaleCmBx.SelectedIndex
                Case 0
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0}"
                Case 1
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.0}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.0}"
                Case 2
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.00}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.00}"
                Case 3
                    ControlMain.Chart1.ChartAreas(0).AxisY.LabelStyle.Format = "{0.000}"
                    ControlMain.Chart1.ChartAreas(0).AxisY2.LabelStyle.Format = "{0.000}"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns its results only through the three ByRef arguments, which hide the form's own
    ''' members of the same names inside this method; the caller's variables receive MainStartup's
    ''' objects for the current grid row count.
    ''' </summary>
    Private Sub SetCommsMainSetupInfo(ByRef ComPort As AxMBAXPLib.AxMbaxp, ByRef SetupInfoTemp As SetupInfo, ByRef ControlMain As Main1)
        ' Uses the row count itself, so 3 rows selects AxMbaxp3, SetupInfo3 and ControlMain3,
        ' whereas SerialBtn_Click numbers a new controller RowCount + 1. A count of 0 or above 50
        ' matches no case and leaves all three arguments as they were passed in.
        Select Case MainStartup.DataGridView1.RowCount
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
