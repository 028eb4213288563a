' Finds controllers on a local subnet by broadcasting a short UDP request on port 44819 and
' collecting the replies into a list box on D4TSetup. Adresses sends the request once, then reads
' replies until a receive times out or fifty have arrived, storing each reply with its sender's
' address in a two-column table. A second pass turns that table into list entries, skipping
' duplicates and any reply equal to the request text.
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading
Imports System.Text
Imports AxMBAXPLib


Public Class D4TScanIP
    Shared Sub Adresses(ScanAddress As String)
        Dim senderClient As System.Net.Sockets.UdpClient = Nothing
        Try
            Dim Timeout As Integer = 500
            Dim ScanOct() As String
            ' The address is assumed to be dotted. Only the first three parts are used, and input
            ' with fewer than three parts fails on the next lines and ends in the outer Catch.
            ScanOct = ScanAddress.Split(".")
            'This client is the sending mechanism to broadcast your auto-scan request
            senderClient = New System.Net.Sockets.UdpClient(44819)
            ' Builds a /24 broadcast address whatever the real subnet mask is, so a.b.c.d becomes
            ' a.b.c.255.
            Dim broadcastAddress As String = ScanOct(0) & "." & ScanOct(1) & "." & ScanOct(2) & ".255"
            Dim sendend As IPEndPoint = New IPEndPoint(IPAddress.Parse(broadcastAddress), 44819)
            senderClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, 1)
            senderClient.Client.EnableBroadcast = True
            ' Each Receive waits at most 500 ms, so the scan ends half a second after the last
            ' reply.
            senderClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, Timeout)
            Dim sendbuf As Byte() = Encoding.ASCII.GetBytes("Watlow")      'send the request for an F4T's IP via the correct port and with the correct password
            senderClient.Send(sendbuf, sendbuf.Length, sendend)

            'this receiving data from the port you have broadcast to
            Dim startIPEndPoint As IPEndPoint = New System.Net.IPEndPoint(IPAddress.Any, 44819)
            ' Column 0 holds the reply text and column 1 the sender's address. Rows fill in order
            ' from 0, which lets the second loop stop at the first empty row.
            Dim List(1, 50) As String
            Dim ByteArray As Byte()
            Dim sentStr As String = ""
            Dim line As Integer
            Dim column1 As Integer

            line = 0
            column1 = 0
            For line = 0 To 49
                Try
                    ' Receive overwrites startIPEndPoint with the sender of this datagram, which
                    ' is why its address is read right after.
                    ByteArray = senderClient.Receive(startIPEndPoint)
                    sentStr = System.Text.Encoding.ASCII.GetString(ByteArray)
                    List(column1, line) = sentStr

                    column1 += 1
                    List(column1, line) = CStr(startIPEndPoint.Address.ToString())
                    column1 = 0

                Catch ex As SocketException
                    ' A timeout is the normal end of the scan. Any other error shows one message
                    ' and ends the receiving, so the replies already read are listed below.
                    If ex.SocketErrorCode = SocketError.TimedOut Then
                        Exit For
                    Else
                        D4TSetup.D4TScanTimer.Enabled = False
                        MessageBox.Show("There was a problem polling the F4T network: " & ex.Message)
                        Exit For
                    End If
                End Try
            Next
            column1 = 0
            line = 0

            For line = 0 To 49
                ' In Visual Basic a string left as Nothing compares equal to "", so this also
                ' stops at rows that were never filled.
                If List(0, line) = "" Then Exit For

                D4TSetup.IPAddressLstBx.Visible = True

                If List(0, line) <> "Watlow" Then   ' make way for the possibility that the destination port does not answer with the password or remote access.
                    Dim fulllist As String
                    fulllist = List(1, line) & " " & List(0, line)
                    Dim already As Boolean
                    already = False
                    Dim kount As Integer

                    ' The list entry text is the address, a space, then the reply. Comparing
                    ' against that full text keeps repeated scans from adding the same controller
                    ' twice.
                    For kount = 0 To D4TSetup.IPAddressLstBx.Items.Count - 1
                        If (D4TSetup.IPAddressLstBx.Items(kount).ToString = fulllist) Then
                            already = True
                        End If
                    Next

                    If already = False Then
                        D4TSetup.IPAddressLstBx.Items.Add(CStr(List(1, line) & " " & List(0, line)))
                        D4TSetup.IPfoundFlag = True

                        D4TSetup.ScanLbl1.Visible = True
                        D4TSetup.ScanLbl1.Text = "F4T's Discovered On Network" & vbCrLf & "Choose An F4T to Add:"

                        ' Only a label whose text equals the scanned address turns green. If none
                        ' matches, no label changes.
                        Select Case ScanAddress
                            Case D4TSetup.IPLbl1.Text
                                D4TSetup.IPLbl1.ForeColor = Color.Green
                            Case D4TSetup.IPlbl2.Text
                                D4TSetup.IPlbl2.ForeColor = Color.Green
                            Case D4TSetup.IPLbl3.Text
                                D4TSetup.IPLbl3.ForeColor = Color.Green
                            Case D4TSetup.IPLbl4.Text
                                D4TSetup.IPLbl4.ForeColor = Color.Green
                            Case D4TSetup.IPLbl5.Text
                                D4TSetup.IPLbl5.ForeColor = Color.Green
                            Case D4TSetup.IPLbl6.Text
                                D4TSetup.IPLbl6.ForeColor = Color.Green
                        End Select
                    End If
                End If
            Next
            senderClient.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            If senderClient IsNot Nothing Then
                senderClient.Close()
            End If
        End Try
    End Sub
End Class
