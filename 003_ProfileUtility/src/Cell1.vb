Imports System
Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Threading
Imports Microsoft.Office.Interop
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
''' <summary>
''' Drives a serial-attached cellular modem with text-mode AT commands to answer SMS status requests
''' and to send alarm, profile-end and test notifications for up to twelve chamber controls. Each
''' Timer1 tick builds MyMessage from the selected Main1 control or from MainStartup alarm data,
''' then writes whichever AT commands the Flag fields currently call for. Replies arrive through
''' SerialPort1_DataReceived, are marshalled to the UI thread by ReceivedText, accumulated in
''' rtbReceived and matched against keywords that set and clear those flags, so each reply decides
''' what the next tick sends. The port must be opened through btnConnect or cmbPort and the timer
''' started with Button1 before anything is sent.
''' </summary>
Public Class Cell1

    ''' <summary>
    ''' Shared and rebuilt on every tick, then written as the SMS body while Flag4 is set; its
    ''' leading "F4T" or "Test" word is what ReceivedText later matches to move on to sending.
    ''' </summary>
    Public Shared MyMessage As String

    ''' <summary>
    ''' WithEvents lets the DataReceived handler bind to it; only parity, stop bits and data bits
    ''' are set in btnConnect, so other settings such as baud rate keep the SerialPort defaults.
    ''' </summary>
    Public WithEvents SerialPort1 As New SerialPort
    ''' <summary>
    ''' Filled in Cell1_Load with the port names found on the system, then copied into cmbPort.
    ''' </summary>
    Dim myPort As Array  'COM Ports detected on system
    ''' <summary>
    ''' Set whenever the accumulated reply contains "OK"; ReceivedText never clears it.
    ''' </summary>
    Public Flag0 As Boolean = False
    ''' <summary>
    ''' Stays False until a reply containing "CMGF" arrives, so every tick until then resends the
    ''' text-mode command.
    ''' </summary>
    Public Flag1 As Boolean = False
    ''' <summary>
    ''' One-shot request to delete all stored messages; the tick clears it right after writing, and
    ''' ERROR, STO, "456", untagged CMGR: replies, a missing sender number and the Send button raise
    ''' it.
    ''' </summary>
    Public Flag2 As Boolean = False
    ''' <summary>
    ''' Requests AT+CMGW, which stores an outgoing message; set when a tagged request is read or
    ''' whenever SMSFlag is set, and cleared by the "&gt;" prompt, a CMGD or CMGW reply, or a
    ''' missing sender number.
    ''' </summary>
    Public Flag3 As Boolean = False
    ''' <summary>
    ''' Set by the modem's "&gt;" prompt after AT+CMGW; while set, every tick writes the body, until
    ''' the echoed body containing "Temp", "F4T" or "Test" clears it.
    ''' </summary>
    Public Flag4 As Boolean = False
    ''' <summary>
    ''' Set by the echoed body; while set, each tick sends AT+CMSS to transmit the stored message,
    ''' until a CMSS reply clears it.
    ''' </summary>
    Public Flag5 As Boolean = False
    Public Flag6 As Boolean = False
    Public Flag7 As Boolean = False
    ''' <summary>
    ''' Requests AT+CMGR=0 on each tick to read the message at storage index 0; raised once text
    ''' mode is confirmed and again after every CMGD reply, so the modem is polled for new requests
    ''' in a loop.
    ''' </summary>
    Public Flag8 As Boolean = False
    ''' <summary>
    ''' Unlike Flag2, not cleared after writing: the delete repeats on each tick from a CMSS reply
    ''' until a CMGD reply clears it.
    ''' </summary>
    Public Flag9 As Boolean = False
    ''' <summary>
    ''' Set by an unsolicited ^RSSI report; the tick then sends AT^CURC=0 once and clears it.
    ''' </summary>
    Public Flag10 As Boolean = False
    Public Flag11 As Boolean = False
    Public Flag12 As Boolean = False
    ''' <summary>
    ''' When True the tick writes nothing; set when a write throws and cleared only when cmbPort
    ''' opens the port.
    ''' </summary>
    Public Flag13 As Boolean = False
    ''' <summary>
    ''' Ten-digit sender number parsed from the last tagged request; AT+CMGW uses it when SMSFlag is
    ''' 0, prefixed with "+1".
    ''' </summary>
    Public Incoming As String = Nothing

    ''' <summary>
    ''' Defaults to chamber 1 and persists between ticks; ReceivedText reassigns it from the S1 to
    ''' S12 tag of a request and Timer1_Tick from AlarmNumber, so a status message describes the
    ''' last chamber selected.
    ''' </summary>
    Dim ControlMain As Main1 = MainStartup.ControlMain1 'Declares the Active Main Control for data

    ''' <summary>
    ''' SMSFlag 4 makes the next tick build the "Test Message:" text from TestMessage, and Flag2
    ''' clears storage first; because SMSFlag is set, the resulting CMGD reply then raises Flag3 and
    ''' starts the write sequence to CellNumber.
    ''' </summary>
    Private Sub btnSend_Click(sender As Object, e As EventArgs) Handles btnSend.Click
        Flag2 = True
        GlobalVariables.SMSFlag = 4
    End Sub
    '================ DataReceived event procedure ================================
    Private Sub SerialPort1_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        ' ReadExisting returns only what is buffered now, so one modem reply can arrive split over
        ' several calls; ReceivedText accumulates them so the keyword tests see the whole reply.
        ReceivedText(SerialPort1.ReadExisting()) '  Symbols like CR or LF (Carriage Return or Line Feed)
    End Sub
    '================ ReceivedText procedure ================================
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Appends each chunk to rtbReceived and scans the whole accumulated text, not just the new
    ''' chunk. Branches that set rtbReceived.Text to Nothing reset that buffer, so every later test
    ''' in the same call sees empty text; the order of the If blocks therefore decides which keyword
    ''' wins when one reply holds several.
    ''' </summary>
    Private Sub ReceivedText(ByVal [text] As String)
        '  Do Not block the main thread
        If Me.rtbReceived.InvokeRequired Then
            ' BeginInvoke queues this same method on the form's UI thread and returns at once, so
            ' all parsing and flag changes happen on the UI thread and the serial thread is never
            ' held up.
            Dim x As New SetTextCallback(AddressOf ReceivedText)
            Me.BeginInvoke(x, New Object() {(text)})
        Else
            Me.rtbReceived.Text &= [text]   '  add the text to the data view
            ' "REC" is the status field of a text-mode +CMGR reply (REC READ or REC UNREAD);
            ' together with an S1 to S12 tag in either case it marks a status request naming a
            ' chamber.
            If rtbReceived.Text.Contains("REC") And (rtbReceived.Text.Contains("S1") Or rtbReceived.Text.Contains("s1") Or
                                                      rtbReceived.Text.Contains("S2") Or rtbReceived.Text.Contains("s2") Or
                                                      rtbReceived.Text.Contains("S3") Or rtbReceived.Text.Contains("s3") Or
                                                      rtbReceived.Text.Contains("S4") Or rtbReceived.Text.Contains("s4") Or
                                                      rtbReceived.Text.Contains("S5") Or rtbReceived.Text.Contains("s5") Or
                                                      rtbReceived.Text.Contains("S6") Or rtbReceived.Text.Contains("s6") Or
                                                      rtbReceived.Text.Contains("S7") Or rtbReceived.Text.Contains("s7") Or
                                                      rtbReceived.Text.Contains("S8") Or rtbReceived.Text.Contains("s8") Or
                                                      rtbReceived.Text.Contains("S9") Or rtbReceived.Text.Contains("s9") Or
                                                      rtbReceived.Text.Contains("S10") Or rtbReceived.Text.Contains("s10") Or
                                                      rtbReceived.Text.Contains("S11") Or rtbReceived.Text.Contains("s11") Or
                                                      rtbReceived.Text.Contains("S12") Or rtbReceived.Text.Contains("s12")) Then '   Checks if a CMT message Has been received
                'Code associates the cell phone message with the chamber
                If rtbReceived.Text.Contains("S1") Or rtbReceived.Text.Contains("s1") Then
                    ' The tests run in order and a later match overrides an earlier one, so "S12"
                    ' first matches S1 and then S12, ending on ControlMain12; S10 and S11 likewise
                    ' end on their own chamber.
                    ControlMain = MainStartup.ControlMain1
                End If
                If rtbReceived.Text.Contains("S2") Or rtbReceived.Text.Contains("s2") Then
                    ControlMain = MainStartup.ControlMain2
                End If
                If rtbReceived.Text.Contains("S3") Or rtbReceived.Text.Contains("s3") Then
                    ControlMain = MainStartup.ControlMain3
                End If
                If rtbReceived.Text.Contains("S4") Or rtbReceived.Text.Contains("s4") Then
                    ControlMain = MainStartup.ControlMain4
                End If
                If rtbReceived.Text.Contains("S5") Or rtbReceived.Text.Contains("s5") Then
                    ControlMain = MainStartup.ControlMain5
                End If
                If rtbReceived.Text.Contains("S6") Or rtbReceived.Text.Contains("s6") Then
                    ControlMain = MainStartup.ControlMain6
                End If
                If rtbReceived.Text.Contains("S7") Or rtbReceived.Text.Contains("s7") Then
                    ControlMain = MainStartup.ControlMain7
                End If
                If rtbReceived.Text.Contains("S8") Or rtbReceived.Text.Contains("s8") Then
                    ControlMain = MainStartup.ControlMain8
                End If
                If rtbReceived.Text.Contains("S9") Or rtbReceived.Text.Contains("s9") Then
                    ControlMain = MainStartup.ControlMain9
                End If
                If rtbReceived.Text.Contains("S10") Or rtbReceived.Text.Contains("s10") Then
                    ControlMain = MainStartup.ControlMain10
                End If
                If rtbReceived.Text.Contains("S11") Or rtbReceived.Text.Contains("s11") Then
                    ControlMain = MainStartup.ControlMain11
                End If
                If rtbReceived.Text.Contains("S12") Or rtbReceived.Text.Contains("s12") Then
                    ControlMain = MainStartup.ControlMain12
                End If
                ' Switches from reading to writing: the next tick sends AT+CMGW instead of
                ' AT+CMGR=0.
                Flag3 = True
                Flag8 = False
                Dim PhoneNumberStart As String = "+"
                ' Searches for the first "+" at or after the tenth character, skipping the first
                ' nine; with no plus the request cannot be answered, so it is deleted instead.
                Dim NumberLocation As Integer = InStr(10, rtbReceived.Text, PhoneNumberStart, CompareMethod.Text)
                If NumberLocation = 0 Then
                    Flag3 = False
                    Flag2 = True
                Else
                    Incoming = Trim(rtbReceived.Text) ' Entire message 
                    ' Worked example: if the "+" is at position 30, Left keeps the first 41
                    ' characters and Right keeps positions 32 to 41, dropping the first character
                    ' after the plus; the regex then removes any non-digits, and AT+CMGW later
                    ' prefixes "+1".
                    Incoming = Strings.Left(rtbReceived.Text, NumberLocation + 11) '   Left directional parsing
                    Incoming = Microsoft.VisualBasic.Right(Incoming, 10) ' Right directional parsing
                    Incoming = System.Text.RegularExpressions.Regex.Replace(Incoming, "[^0-9]", "") ' Phone number digits only
                End If
                ' Clearing the buffer here keeps the later tests, such as the CMGR: purge check,
                ' from acting on the request just handled.
                rtbReceived.Text = Nothing
            End If
            ' A CMGD reply means storage was emptied, so both delete flags drop and reading
            ' restarts through Flag8.
            If rtbReceived.Text.Contains("CMGD") Then
                Flag3 = False
                Flag2 = False
                Flag8 = True
                Flag9 = False
            End If
            If rtbReceived.Text.Contains("CMGW") Then
                Flag3 = False
                Flag11 = True
            End If
            ' While a notification is pending this runs on every chunk and overrides the read
            ' loop, sending the modem straight to AT+CMGW; it comes after the CMGD test so that
            ' reply cannot cancel a pending write, and before the ">" test so the prompt still
            ' ends Flag3.
            If GlobalVariables.SMSFlag <> Nothing Then
                Flag3 = True
                Flag8 = False
            End If
            If rtbReceived.Text.Contains(">") Then
                Flag4 = True
                Flag3 = False
            End If
            If rtbReceived.Text.Contains("^RSSI") Then
                Flag10 = True
                ' The ^RSSI report is dropped from the buffer once AT^CURC=0 is queued.
                rtbReceived.Text = Nothing
            End If
            If rtbReceived.Text.Contains("OK") Then
                Flag0 = True
            End If
            ' The echoed body of every message built in Timer1_Tick holds "Temp", "F4T" or "Test",
            ' so any of these means the body went through and the stored message can be sent.
            If rtbReceived.Text.Contains("Temp") Then
                Flag4 = False
                Flag5 = True
            End If
            If rtbReceived.Text.Contains("F4T") Then
                Flag4 = False
                Flag5 = True
            End If
            If rtbReceived.Text.Contains("Test") Then
                Flag4 = False
                Flag5 = True
            End If

            ' The send reply ends the cycle: clearing SMSFlag returns the next tick to status
            ' messages, and Flag9 keeps deleting stored messages until a CMGD reply restarts
            ' reading.
            If rtbReceived.Text.Contains("CMSS") Then
                Flag6 = True
                Flag5 = False
                Flag9 = True
                If GlobalVariables.SMSFlag <> Nothing Then
                    GlobalVariables.SMSFlag = Nothing
                End If
            End If
            If rtbReceived.Text.Contains("STO") Then '  When messages are redirected to SIM and then reviewed from SIM.
                Flag2 = True
                rtbReceived.Text = Nothing
            End If
            If rtbReceived.Text.Contains("ERROR") Then
                Flag2 = True
                rtbReceived.Text = Nothing
            End If
            If rtbReceived.Text.Contains("456") Then '  Message buffer full
                Flag2 = True
                rtbReceived.Text = Nothing
            End If
            ' The text-mode confirmation stops the AT+CMGF=1 repeats and starts the read loop.
            If rtbReceived.Text.Contains("CMGF") Then '  Message formatted response
                Flag8 = True
                Flag1 = True
            End If
            ' Drops text holding the echoed read command before the CMGR: check below.
            If rtbReceived.Text.Contains("CMGR=0") Then '  Message formatted response end of messages in memory will receive this
                rtbReceived.Text = Nothing
            End If
            ' A stored message that names no chamber is purged through Flag2, but only while
            ' SMSFlag is unset.
            If rtbReceived.Text.Contains("CMGR:") Then '  Message formatted response
                If Not (rtbReceived.Text.Contains("S1") Or rtbReceived.Text.Contains("s1") Or
                        rtbReceived.Text.Contains("S2") Or rtbReceived.Text.Contains("s2") Or
                        rtbReceived.Text.Contains("S3") Or rtbReceived.Text.Contains("s3") Or
                        rtbReceived.Text.Contains("S4") Or rtbReceived.Text.Contains("s4") Or
                    rtbReceived.Text.Contains("S5") Or rtbReceived.Text.Contains("s5") Or
                    rtbReceived.Text.Contains("S6") Or rtbReceived.Text.Contains("s6") Or
                        rtbReceived.Text.Contains("S7") Or rtbReceived.Text.Contains("s7") Or
                        rtbReceived.Text.Contains("S8") Or rtbReceived.Text.Contains("s8") Or
                        rtbReceived.Text.Contains("S9") Or rtbReceived.Text.Contains("s9") Or
                        rtbReceived.Text.Contains("S10") Or rtbReceived.Text.Contains("s10") Or
                    rtbReceived.Text.Contains("S11") Or rtbReceived.Text.Contains("s11") Or
                    rtbReceived.Text.Contains("S12") Or rtbReceived.Text.Contains("s12")) Then
                    If GlobalVariables.SMSFlag = Nothing Then
                        Flag2 = True
                        rtbReceived.Text = Nothing
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picking a port in the list opens it at once and clears Flag13 so the timer may write again;
    ''' picking while already open only closes the port and resets the Connect button, so a second
    ''' pick is needed. The empty Catch ignores failures such as an invalid port name, leaving the
    ''' port closed.
    ''' </summary>
    Private Sub cmbPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPort.SelectedIndexChanged
        Try
            If Not (SerialPort1.IsOpen) Then  '  Opens a communications with the cellular modem
                SerialPort1.PortName = cmbPort.Text
                SerialPort1.Open()
                Flag13 = False
            Else
                MsgBox("Valid only if port Is Closed, Closing now.  Try again!", MsgBoxStyle.Critical)
                SerialPort1.Close()
                btnConnect.ForeColor = Color.Black
                btnConnect.BackColor = Color.LightGray
                btnConnect.Text = "Connect"
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Runs only while Button1 has started the timer. It first builds MyMessage for the current
    ''' mode, then writes one AT command per raised flag in the order text mode, read, delete,
    ''' diagnostics, write, body, send, so several commands can go out in one tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim StatusLocal As String = Nothing
        Dim HoldTime As String = Nothing
        Dim StepTime As String = Nothing
        Dim DegreeSymbol As String = Chr(176)
        Dim F4TTemp As String = Nothing

        Try
            ' With an alarm pending, status and step come from row AlarmNumber - 1 of the grid, so
            ' AlarmNumber 1 reads row 0; otherwise they come from the selected control. The empty
            ' Catch leaves StatusLocal as Nothing if the row or cell is missing.
            If MainStartup.AlarmNumber > 0 Then
                StatusLocal = CType(MainStartup.DataGridView1.Rows(MainStartup.AlarmNumber - 1).Cells("ProfileStatus").Value, String)
                StepTime = CType(MainStartup.DataGridView1.Rows(MainStartup.AlarmNumber - 1).Cells("CurrentStep").Value, String)
            Else
                StatusLocal = ControlMain.ProfileStatusValue1.Text
                StepTime = ControlMain.StepNumber.Text
            End If
        Catch

        End Try
        If GlobalVariables.SMSFlag = Nothing Then
            Dim ScreenUnit As String
            ' Units0 equal to 15 selects Celsius; any other value, including zero, shows
            ' Fahrenheit.
            If ControlMain.Units0 = 15 Then
                ScreenUnit = " C"
            Else
                ScreenUnit = " F"
            End If
            ' A value of "NO" under HKEY_CURRENT_USER\Setup1 removes the part line; a missing
            ' value returns Nothing and keeps it. Left keeps four characters, so a reading of
            ' "72.35" becomes "72.3".
            Dim PartButtonStatus As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Setup1", "PartButton", Nothing)
            Dim DisplayPartTemp As String = ""
            DisplayPartTemp = vbCrLf & "Part Temp=" & Microsoft.VisualBasic.Left(ControlMain.ZoneValue3.Text, 4) & ScreenUnit 'pull blank screen if part data does not exist.
            If PartButtonStatus = "NO" Then
                DisplayPartTemp = ""
            End If
            Dim HumidityButtonStatus As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Setup1", "HumidityButton", Nothing)
            Dim DisplayHumidity As String = ""
            ' Left keeps two characters, so "45.6" is sent as "45% RH".
            DisplayHumidity = vbCrLf & "Humidity=" & Microsoft.VisualBasic.Left(ControlMain.ZoneValue2.Text, 2) & "% RH"
            If HumidityButtonStatus = "NO" Then
                DisplayHumidity = ""
            End If
            '  The following is the creation of a message to be sent to the cellular number
            '  RTBreceived begins a unique word for pattern matching on the cellular message.
            '  RTBreceived of ControlMain and alarm then has that particulars chamber number in the message title Creating unique titles for SMS response.
            'Temp on the end of the F4T label denotes the Unit will be displaying degree F or C

            Select Case ControlMain.Name
                ' The label follows the control's Name; a name outside ControlMain1 to
                ' ControlMain12 leaves F4TTemp as Nothing, and the message then starts with two
                ' line breaks.
                Case "ControlMain1"
                    F4TTemp = "F4T 1"
                Case "ControlMain2"
                    F4TTemp = "F4T 2"
                Case "ControlMain3"
                    F4TTemp = "F4T 3"
                Case "ControlMain4"
                    F4TTemp = "F4T 4"
                Case "ControlMain5"
                    F4TTemp = "F4T 5"
                Case "ControlMain6"
                    F4TTemp = "F4T 6"
                Case "ControlMain7"
                    F4TTemp = "F4T 7"
                Case "ControlMain8"
                    F4TTemp = "F4T 8"
                Case "ControlMain9"
                    F4TTemp = "F4T 9"
                Case "ControlMain10"
                    F4TTemp = "F4T 10"
                Case "ControlMain11"
                    F4TTemp = "F4T 11"
                Case "ControlMain12"
                    F4TTemp = "F4T 12"
            End Select

            ' PadLeft(2, "0"c) only pads text shorter than two characters, so "5" becomes "05";
            ' longer remaining-time text is unchanged.
            MyMessage = F4TTemp & vbCrLf & vbCrLf & "Chamber Temp=" & Microsoft.VisualBasic.Left(ControlMain.ZoneValue1.Text, 5) & ScreenUnit.Replace(DegreeSymbol, "") & vbCrLf &
                            "Target SP=" & Microsoft.VisualBasic.Left(ControlMain.TargetSetpoint1.Text, 5) & ScreenUnit.Replace(DegreeSymbol, "") & DisplayPartTemp & DisplayHumidity &
                            vbCrLf & "Profile Status=" & StatusLocal & vbCrLf & "Time Left=" & ControlMain.TotalTimeRaimLbl.Text.PadLeft(2, "0"c) & vbCrLf & "Step=" & ControlMain.StepTypeValue1.Text & vbCrLf &
                           "Step #=" & ControlMain.StepNumber.Text

        Else 'PART Alarm section below

            ' An AlarmNumber outside 1 to 12 leaves ControlMain as it was.
            Select Case MainStartup.AlarmNumber
                Case 1
                    ControlMain = MainStartup.ControlMain1
                Case 2
                    ControlMain = MainStartup.ControlMain2
                Case 3
                    ControlMain = MainStartup.ControlMain3
                Case 4
                    ControlMain = MainStartup.ControlMain4
                Case 5
                    ControlMain = MainStartup.ControlMain5
                Case 6
                    ControlMain = MainStartup.ControlMain6
                Case 7
                    ControlMain = MainStartup.ControlMain7
                Case 8
                    ControlMain = MainStartup.ControlMain8
                Case 9
                    ControlMain = MainStartup.ControlMain9
                Case 10
                    ControlMain = MainStartup.ControlMain10
                Case 11
                    ControlMain = MainStartup.ControlMain11
                Case 12
                    ControlMain = MainStartup.ControlMain12
            End Select
            ' SMSFlag picks the notification: 1 lists all eight alarm states, 2 one alarm, 3
            ' profile end, 4 the test text and 5 the limit status; for 1 to 3 the chamber name
            ' comes from the F4tName cell of row AlarmNumber - 1.
            If GlobalVariables.SMSFlag = 1 Then
                MyMessage = "F4T Notification Event:" & vbCrLf & " ALM1:" & ControlMain.AlarmStatus1.Text & vbCrLf & " ALM2:" & ControlMain.AlarmStatus2.Text & vbCrLf & " ALM3:" & ControlMain.AlarmStatus3.Text & vbCrLf & " ALM4:" & ControlMain.AlarmStatus4.Text & vbCrLf & " ALM5:" & ControlMain.AlarmStatus5.Text & vbCrLf & " ALM6:" & ControlMain.AlarmStatus6.Text & vbCrLf &
                " ALM7:" & ControlMain.AlarmStatus7.Text & vbCrLf & " ALM8:" & ControlMain.AlarmStatus8.Text & vbCrLf & vbCrLf & "  On " & MainStartup.DataGridView1.Rows(MainStartup.AlarmNumber - 1).Cells("F4tName").Value
            End If
            If GlobalVariables.SMSFlag = 2 Then
                MyMessage = "F4T Notification Event:" & ControlMain.AlarmStatus2.Text & MainStartup.DataGridView1.Rows(MainStartup.AlarmNumber - 1).Cells("F4tName").Value
            End If
            If GlobalVariables.SMSFlag = 3 Then
                MyMessage = "F4T Notification Event: Profile Ended " & MainStartup.DataGridView1.Rows(MainStartup.AlarmNumber - 1).Cells("F4tName").Value
            End If
            If GlobalVariables.SMSFlag = 4 Then
                MyMessage = "Test Message: " & Me.TestMessage.Text
            End If
            If GlobalVariables.SMSFlag = 5 Then
                MyMessage = "F4T Notification Event:" & ControlMain.LimitStatus1.Text & " Alarm"
            End If
        End If

        ' Checks to insure SMS has been disabled and that the serial port is open before communications.
        ' This code enables the cellular
        If Flag13 = False And SerialPort1.IsOpen = True Then
            ' Any write failure, such as a closed or vanished port, shows one message box and sets
            ' Flag13, so later ticks stop writing until the port is reopened from cmbPort.
            Try

                If Flag1 = False Then '  Enables Cell phone diagnostics
                    ' AT+CMGF=1 selects SMS text mode, which the "REC", "CMGR:" and ">" matching
                    ' in ReceivedText depends on.
                    SerialPort1.Write("AT+CMGF=1" & vbCr)
                End If
                If Flag8 = True Then '  List SMS messages On SIM
                    SerialPort1.Write("AT+CMGR=0" & vbCr)
                End If
                If Flag2 = True Then '  Deletes SMS messages On SIM
                    ' AT+CMGD=1,4 deletes every stored message regardless of the index given.
                    SerialPort1.Write("AT+CMGD=1,4" & vbCr)
                    Flag2 = False
                End If
                If Flag9 = True Then '  Deletes SMS messages On SIM
                    SerialPort1.Write("AT+CMGD=1,4" & vbCr)
                End If
                If Flag10 = True Then '  Diagnostics. 
                    SerialPort1.Write("AT^CURC=0" & vbCr)
                    Flag10 = False
                End If
                If Flag3 = True Then '  Writes SMS message
                    If GlobalVariables.SMSFlag = 0 Then
                        ' The sender number parsed into Incoming answers a status request; any
                        ' other SMSFlag goes to the number typed in CellNumber, and both get "+1"
                        ' inside the quotes.
                        SerialPort1.WriteLine("AT+CMGW=" & Chr(34) + "+1" & Incoming & Chr(34) & vbCr)
                    Else
                        SerialPort1.WriteLine("AT+CMGW=" & Chr(34) + "+1" & CellNumber.Text & Chr(34) & vbCr)
                    End If
                End If
                If Flag4 = True Then '  Writes SMS message body
                    ' Chr(26) is Ctrl-Z, which ends the body after the ">" prompt; the degree sign
                    ' is removed from the text first.
                    SerialPort1.WriteLine(MyMessage.Replace(DegreeSymbol, "") & vbCrLf & Chr(26))
                End If
                If Flag5 = True Then '  Sends SMS message
                    If GlobalVariables.SMSFlag = Nothing Then
                        ' A status reply is sent from storage index 1 and a notification from
                        ' index 0.
                        SerialPort1.WriteLine("AT+CMSS=1" & vbCr)
                    Else
                        SerialPort1.WriteLine("AT+CMSS=0" & vbCr)
                    End If
                End If
                'sends AT commands To phone number stored in the cellphone SIM
            Catch ex As Exception
                MessageBox.Show("Please Connect Port")
                Flag13 = True
            End Try

        End If

    End Sub
    Public Sub Cell1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' GetPortNames returns an empty array when no port exists; UBound is then -1, the loop
            ' never runs and port stays 0. With at least one name the loop leaves port equal to
            ' the count, so port > 0 means the list is not empty.
            myPort = IO.Ports.SerialPort.GetPortNames()
            Dim port As Integer
            For port = 0 To UBound(myPort)
                cmbPort.Items.Add(myPort(port))
            Next
            If port > 0 Then
                cmbPort.Text = cmbPort.Items(0)
            End If
            If SerialPort1.IsOpen Then
                ' Closing here means every load starts disconnected, and the user must connect
                ' again.
                SerialPort1.Close() 'Closes the serial port when loading a new profile, saves the time of restarting 
            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' PortName is only changed while closed, because SerialPort rejects a new name on an open
    ''' port; the framing settings apply on either path.
    ''' </summary>
    Private Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click
        If Not (SerialPort1.IsOpen) Then
            SerialPort1.PortName = cmbPort.Text
        End If
        SerialPort1.Parity = Parity.None
        SerialPort1.StopBits = StopBits.One
        SerialPort1.DataBits = 8
        If Not (SerialPort1.IsOpen) Then
            Try
                SerialPort1.Open()  '  Opens a communications with the cellular modem
            Catch
                btnConnect.Text = "Unable to Connect"
                ' Leaving here keeps the button from showing "Connected" and starts no reader
                ' thread.
                Exit Sub
            End Try
        End If
        ' Mono never raises SerialPort.DataReceived: there a reader thread hands what arrives to its handler.
        If Type.GetType("Mono.Runtime") IsNot Nothing Then
            ' Polls every 50 ms while the port is open and passes Nothing for the event args,
            ' which the handler never reads; closing the port or any exception ends the loop, and
            ' IsBackground keeps the thread from holding the process open.
            Dim Reader As New Thread(Sub()
                                         Try
                                             Do While SerialPort1.IsOpen
                                                 If SerialPort1.BytesToRead > 0 Then SerialPort1_DataReceived(SerialPort1, Nothing)
                                                 Thread.Sleep(50)
                                             Loop
                                         Catch
                                         End Try
                                     End Sub) With {.IsBackground = True}
            Reader.Start()
        End If
        btnConnect.ForeColor = Color.DarkGreen
        btnConnect.BackColor = Color.White
        btnConnect.Text = "Connected"

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Hides the form instead of closing it, so the port stays open, Cell1_Closing does not run
        ' and Timer1 keeps sending.
        Me.Visible = False
    End Sub

    Private Sub AlarmButton_Click(sender As Object, e As EventArgs) Handles AlarmButton.Click
        ' The button's Text is its only state in this class; the colors just mirror it.
        If AlarmButton.Text = "Text Alarm ON" Then
            AlarmButton.ForeColor = Color.Black
            AlarmButton.BackColor = Color.LightGray
            AlarmButton.Text = "Text Alarm OFF"

        Else
            AlarmButton.ForeColor = Color.DarkGreen
            AlarmButton.BackColor = Color.White
            AlarmButton.Text = "Text Alarm ON"
        End If
    End Sub

    ''' <summary>
    ''' In this class only Timer1_Tick writes AT commands, so disabling SMS stops all sending while
    ''' incoming data is still parsed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Button1.Text = "SMS Disabled" Then
            Button1.ForeColor = Color.DarkGreen
            Button1.BackColor = Color.White
            Button1.Text = "SMS Enabled"
            Timer1.Start()
        Else
            Button1.ForeColor = Color.Black
            Button1.BackColor = Color.LightGray
            Button1.Text = "SMS Disabled"
            Timer1.Stop()
        End If
    End Sub

    Private Sub ProfileButton_Click(sender As Object, e As EventArgs) Handles ProfileButton.Click
        ' As with AlarmButton, the Text alone holds the on or off state.
        If ProfileButton.Text = "Text Profile End ON" Then
            ProfileButton.ForeColor = Color.Black
            ProfileButton.BackColor = Color.LightGray
            ProfileButton.Text = "Text Profile End OFF"

        Else
            ProfileButton.ForeColor = Color.DarkGreen
            ProfileButton.BackColor = Color.White
            ProfileButton.Text = "Text Profile End ON"
        End If
    End Sub

    Private Sub Cell1_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Closing the port also ends the loop of the reader thread started by btnConnect.
        SerialPort1.Close()
    End Sub
End Class
