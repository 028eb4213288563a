' Discovers devices on the local IPv4 subnet by broadcasting a UDP probe and listing whoever
' answers. Adresses and MCT4Adresses each wrap PerformNetworkScan in a loop of up to three
' attempts. MCT4Adresses also raises a thread-local flag, so PerformNetworkScan passes the
' collected replies to the MCT4 variant of the processing step. Both processing paths add each new
' "IP text" entry to Setup.IPAddressLstBx, reveal Setup.ScanLbl1, and turn green whichever address
' label on Setup or MCT4Setup holds the scanned address. UI updates go through Invoke when
' required, so a scan may run off the UI thread.
Imports System.Net.Sockets
Imports System.Net
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Public Class ScanIP

    ' Set while MCT4Adresses runs, so replies are shown on the MCT4Setup labels.
    <ThreadStatic> Private Shared mct4Scan As Boolean

    ''' <summary>
    ''' Null or empty input returns at once, with no message and no retry.
    ''' </summary>
    Public Shared Sub Adresses(ScanAddress As String)
        Try
            If String.IsNullOrEmpty(ScanAddress) Then Return

            ' Times are in milliseconds: each receive may wait 100, and each attempt gathers
            ' replies for 3000. Three failing attempts with their pauses therefore take roughly
            ' 3000 + 500 + 3000 + 500 + 3000 = 10000 ms.
            Dim receiveTimeout As Integer = 100
            Dim maxWaitTime As Integer = 3000
            Dim maxRetries As Integer = 3
            Dim retryCount As Integer = 0

            ' Only a SocketException whose code is not TimedOut is retried, up to three attempts
            ' in total with a 500 ms pause between them. A pass that returns normally exits after
            ' that pass.
            For retryCount = 0 To maxRetries - 1
                Try
                    PerformNetworkScan(ScanAddress, receiveTimeout, maxWaitTime)
                    Exit For ' Success, exit retry loop

                Catch socketEx As SocketException When socketEx.SocketErrorCode <> SocketError.TimedOut
                    ' The third failure disables Setup.F4TScanTimer, if it exists, and reports the
                    ' last socket error.
                    If retryCount = maxRetries - 1 Then
                        If Setup.F4TScanTimer IsNot Nothing Then Setup.F4TScanTimer.Enabled = False
                        MessageBox.Show($"Network scan failed after {maxRetries} attempts for {ScanAddress}: {socketEx.Message}")
                    Else
                        Threading.Thread.Sleep(500) ' Brief delay before retry
                    End If
                Catch generalEx As Exception
                    ' Don't retry on other exceptions
                    If Setup.F4TScanTimer IsNot Nothing Then Setup.F4TScanTimer.Enabled = False
                    ' Any other exception lands here and ends the attempts at once. This includes
                    ' a timed-out SocketException and an address with too few dots for
                    ' PerformNetworkScan to split.
                    MessageBox.Show($"Unexpected error during network scan for {ScanAddress}: {generalEx.Message}")
                    Exit For
                End Try
            Next

        Catch ex As Exception
            ' Top-level catch to prevent any unhandled crashes
            MessageBox.Show($"Critical error in network scan for {ScanAddress}: {ex.Message}")
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same retry rules as Adresses but leaves Setup.F4TScanTimer alone, and flags the
    ''' thread so that replies go to MCT4ProcessResponses.
    ''' </summary>
    Public Shared Sub MCT4Adresses(ScanAddress As String)
        Try
            If String.IsNullOrEmpty(ScanAddress) Then Return

            Dim receiveTimeout As Integer = 100
            Dim maxWaitTime As Integer = 3000
            Dim maxRetries As Integer = 3
            Dim retryCount As Integer = 0

            ' The flag is set before the loop and cleared in Finally, so it cannot leak into a
            ' later Adresses call on this thread even when an exception escapes.
            mct4Scan = True
            For retryCount = 0 To maxRetries - 1
                Try
                    PerformNetworkScan(ScanAddress, receiveTimeout, maxWaitTime)
                    Exit For ' Success, exit retry loop

                Catch socketEx As SocketException When socketEx.SocketErrorCode <> SocketError.TimedOut
                    If retryCount = maxRetries - 1 Then
                        MessageBox.Show($"Network scan failed after {maxRetries} attempts for {ScanAddress}: {socketEx.Message}")
                    Else
                        Threading.Thread.Sleep(500) ' Brief delay before retry
                    End If
                Catch generalEx As Exception
                    ' Don't retry on other exceptions
                    MessageBox.Show($"Unexpected error during network scan for {ScanAddress}: {generalEx.Message}")
                    Exit For
                End Try
            Next

        Catch ex As Exception
            ' Top-level catch to prevent any unhandled crashes
            MessageBox.Show($"Critical error in network scan for {ScanAddress}: {ex.Message}")
        Finally
            mct4Scan = False
        End Try
    End Sub

    ''' <summary>
    ''' Opens a broadcast UDP socket bound to port 44819 and sends the probe to the .255 address of
    ''' the scanned address's first three octets. It then collects replies for up to maxWaitTime ms
    ''' or until 50 have arrived. The socket is closed in Finally on every path, and socket errors
    ''' other than receive timeouts propagate to the caller's retry loop.
    ''' </summary>
    Private Shared Sub PerformNetworkScan(scanAddress As String, receiveTimeout As Integer, maxWaitTime As Integer)
        Dim udpSocket As Socket = Nothing

        Try
            ' Parse IP address
            Dim parts As String() = scanAddress.Split("."c)
            Dim broadcastAddress As String = $"{parts(0)}.{parts(1)}.{parts(2)}.255"

            udpSocket = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)

            ' ReuseAddress allows the bind below to share port 44819. Broadcast must be enabled
            ' for SendTo to accept a broadcast address.
            udpSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            udpSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, True)
            udpSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, receiveTimeout)

            ' Bind to the discovery port
            Dim bindEndPoint As New IPEndPoint(IPAddress.Any, 44819)
            ' Binding to the discovery port means replies sent to 44819 on any local interface
            ' arrive on this socket.
            udpSocket.Bind(bindEndPoint)

            ' Send discovery message
            Dim broadcastEndPoint As New IPEndPoint(IPAddress.Parse(broadcastAddress), 44819)
            ' Replies whose text equals this probe string are ignored later in processing.
            Dim sendData As Byte() = Encoding.ASCII.GetBytes("Watlow")
            udpSocket.SendTo(sendData, broadcastEndPoint)

            ' Collect responses
            Dim responses As New List(Of Tuple(Of String, String))()
            Dim startTime As DateTime = DateTime.Now

            ' VB array bounds are inclusive, so this buffer holds 1025 bytes, the most a single
            ' reply can contribute.
            Dim receiveBuffer(1024) As Byte

            ' The wall-clock deadline bounds the loop even while replies keep arriving. If nothing
            ' arrives, the 10 ms idle sleeps give roughly 300 polls in 3000 ms.
            While (DateTime.Now - startTime).TotalMilliseconds < maxWaitTime AndAlso responses.Count < 50
                Try
                    ' Polling Available means ReceiveFrom is called only when data is waiting, so
                    ' the receive timeout rarely comes into play.
                    If udpSocket.Available > 0 Then
                        Dim rcvEndPoint As EndPoint = New IPEndPoint(IPAddress.Any, 0)
                        ' ReceiveFrom fills rcvEndPoint with the sender's endpoint, which supplies
                        ' each reply's source IP.
                        Dim bytesReceived As Integer = udpSocket.ReceiveFrom(receiveBuffer, rcvEndPoint)

                        If bytesReceived > 0 Then
                            Dim responseText = Encoding.ASCII.GetString(receiveBuffer, 0, bytesReceived)
                            Dim remoteIP = DirectCast(rcvEndPoint, IPEndPoint).Address.ToString()
                            ' Each tuple holds the reply text and the sender IP. Duplicates are
                            ' kept here and filtered out when displayed.
                            responses.Add(New Tuple(Of String, String)(responseText, remoteIP))
                        End If
                    Else
                        Threading.Thread.Sleep(10) ' Short sleep to prevent busy waiting
                    End If
                Catch ex As SocketException When ex.SocketErrorCode = SocketError.TimedOut
                    ' Timeout on receive - continue waiting
                    Continue While
                Catch ex As SocketException
                    ' Real socket error - exit
                    Throw
                End Try
            End While

            ' Process results
            If mct4Scan Then
                ' The flag set by MCT4Adresses chooses the processing path. When no replies
                ' arrived, both paths return without touching the UI.
                MCT4ProcessResponses(responses, scanAddress)
            Else
                ProcessResponses(responses, scanAddress)
            End If

        Finally
            ' Ensure socket is always closed
            udpSocket?.Close()
        End Try
    End Sub

    ''' <summary>
    ''' For each reply other than the probe text, builds "IP text" and skips it if an identical
    ''' entry is already listed. Otherwise it adds the entry, sets Setup.IPfoundFlag, shows the
    ''' discovery prompt and marks the scanned address's label green.
    ''' </summary>
    Private Shared Sub ProcessResponses(responses As List(Of Tuple(Of String, String)), scanAddress As String)
        If responses.Count = 0 Then Return

        For Each response In responses
            Dim receivedData = response.Item1
            Dim remoteIP = response.Item2

            If receivedData <> "Watlow" Then
                Dim displayText As String = $"{remoteIP} {receivedData}"

                ' Check if already in listbox
                Dim alreadyExists = False

                ' Items are compared by their string form, so the same IP is listed again if its
                ' reply text differs.
                For i = 0 To Setup.IPAddressLstBx.Items.Count - 1
                    If Setup.IPAddressLstBx.Items(i).ToString() = displayText Then
                        alreadyExists = True
                        Exit For
                    End If
                Next

                If Not alreadyExists Then
                    ' Add to listbox on UI thread
                    If Setup.IPAddressLstBx.InvokeRequired Then
                        ' Invoke waits for the UI thread to finish, so the item is in the list
                        ' before the next reply is checked. This also removes duplicates within
                        ' one batch of replies.
                        Setup.IPAddressLstBx.Invoke(Sub() Setup.IPAddressLstBx.Items.Add(displayText))
                    Else
                        Setup.IPAddressLstBx.Items.Add(displayText)
                    End If

                    Setup.IPfoundFlag = True

                    ' Update UI
                    If Setup.ScanLbl1.InvokeRequired Then
                        Setup.ScanLbl1.Invoke(Sub()
                                                  Setup.ScanLbl1.Visible = True
                                                  ' Both branches set the same visibility and text;
                                                  ' they differ only in which thread runs them.
                                                  Setup.ScanLbl1.Text = "F4T's Discovered On Network" + vbCrLf + "Choose An F4T to Add:"
                                              End Sub)
                    Else
                        Setup.ScanLbl1.Visible = True
                        Setup.ScanLbl1.Text = "F4T's Discovered On Network" + vbCrLf + "Choose An F4T to Add:"
                    End If

                    ' Update scan indicator
                    UpdateScanIndicator(scanAddress)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Identical to ProcessResponses, including its use of the Setup list box and label, except
    ''' that the green marker goes to the matching MCT4Setup address label.
    ''' </summary>
    Private Shared Sub MCT4ProcessResponses(responses As List(Of Tuple(Of String, String)), scanAddress As String)
        If responses.Count = 0 Then Return

        For Each response In responses
            Dim receivedData = response.Item1
            Dim remoteIP = response.Item2

            If receivedData <> "Watlow" Then
                Dim displayText As String = $"{remoteIP} {receivedData}"

                ' Check if already in listbox
                Dim alreadyExists = False
                For i = 0 To Setup.IPAddressLstBx.Items.Count - 1
                    If Setup.IPAddressLstBx.Items(i).ToString() = displayText Then
                        alreadyExists = True
                        Exit For
                    End If
                Next

                If Not alreadyExists Then
                    ' Add to listbox on UI thread
                    If Setup.IPAddressLstBx.InvokeRequired Then
                        Setup.IPAddressLstBx.Invoke(Sub() Setup.IPAddressLstBx.Items.Add(displayText))
                    Else
                        Setup.IPAddressLstBx.Items.Add(displayText)
                    End If

                    Setup.IPfoundFlag = True

                    ' Update UI
                    If Setup.ScanLbl1.InvokeRequired Then
                        Setup.ScanLbl1.Invoke(Sub()
                                                  Setup.ScanLbl1.Visible = True
                                                  Setup.ScanLbl1.Text = "F4T's Discovered On Network" + vbCrLf + "Choose An F4T to Add:"
                                              End Sub)
                    Else
                        Setup.ScanLbl1.Visible = True
                        Setup.ScanLbl1.Text = "F4T's Discovered On Network" + vbCrLf + "Choose An F4T to Add:"
                    End If

                    ' Update scan indicator
                    MCT4UpdateScanIndicator(scanAddress)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Select Case compares scanAddress with each label's text in order and colours only the first
    ''' match green. If no label holds the address, nothing changes. It runs once per newly listed
    ''' device, so repeated calls simply reapply the same colour.
    ''' </summary>
    Private Shared Sub UpdateScanIndicator(scanAddress As String)
        Select Case scanAddress
            Case Setup.IPLbl1F.Text
                If Setup.IPLbl1F.InvokeRequired Then
                    Setup.IPLbl1F.Invoke(Sub() Setup.IPLbl1F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl1F.ForeColor = Color.Green
                End If
            Case Setup.IPLbl2F.Text
                If Setup.IPLbl2F.InvokeRequired Then
                    Setup.IPLbl2F.Invoke(Sub() Setup.IPLbl2F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl2F.ForeColor = Color.Green
                End If
            Case Setup.IPLbl3F.Text
                If Setup.IPLbl3F.InvokeRequired Then
                    Setup.IPLbl3F.Invoke(Sub() Setup.IPLbl3F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl3F.ForeColor = Color.Green
                End If
            Case Setup.IPLbl4F.Text
                If Setup.IPLbl4F.InvokeRequired Then
                    Setup.IPLbl4F.Invoke(Sub() Setup.IPLbl4F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl4F.ForeColor = Color.Green
                End If
            Case Setup.IPLbl5F.Text
                If Setup.IPLbl5F.InvokeRequired Then
                    Setup.IPLbl5F.Invoke(Sub() Setup.IPLbl5F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl5F.ForeColor = Color.Green
                End If
            Case Setup.IPLbl6F.Text
                If Setup.IPLbl6F.InvokeRequired Then
                    Setup.IPLbl6F.Invoke(Sub() Setup.IPLbl6F.ForeColor = Color.Green)
                Else
                    Setup.IPLbl6F.ForeColor = Color.Green
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same matching rule as UpdateScanIndicator, applied to the six address labels on
    ''' MCT4Setup.
    ''' </summary>
    Private Shared Sub MCT4UpdateScanIndicator(scanAddress As String)
        Select Case scanAddress
            Case MCT4Setup.IPLbl1F.Text
                If MCT4Setup.IPLbl1F.InvokeRequired Then
                    MCT4Setup.IPLbl1F.Invoke(Sub() MCT4Setup.IPLbl1F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl1F.ForeColor = Color.Green
                End If
            Case MCT4Setup.IPLbl2F.Text
                If MCT4Setup.IPLbl2F.InvokeRequired Then
                    MCT4Setup.IPLbl2F.Invoke(Sub() MCT4Setup.IPLbl2F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl2F.ForeColor = Color.Green
                End If
            Case MCT4Setup.IPLbl3F.Text
                If MCT4Setup.IPLbl3F.InvokeRequired Then
                    MCT4Setup.IPLbl3F.Invoke(Sub() MCT4Setup.IPLbl3F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl3F.ForeColor = Color.Green
                End If
            Case MCT4Setup.IPLbl4F.Text
                If MCT4Setup.IPLbl4F.InvokeRequired Then
                    MCT4Setup.IPLbl4F.Invoke(Sub() MCT4Setup.IPLbl4F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl4F.ForeColor = Color.Green
                End If
            Case MCT4Setup.IPLbl5F.Text
                If MCT4Setup.IPLbl5F.InvokeRequired Then
                    MCT4Setup.IPLbl5F.Invoke(Sub() MCT4Setup.IPLbl5F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl5F.ForeColor = Color.Green
                End If
            Case MCT4Setup.IPLbl6F.Text
                If MCT4Setup.IPLbl6F.InvokeRequired Then
                    MCT4Setup.IPLbl6F.Invoke(Sub() MCT4Setup.IPLbl6F.ForeColor = Color.Green)
                Else
                    MCT4Setup.IPLbl6F.ForeColor = Color.Green
                End If
        End Select
    End Sub

End Class
