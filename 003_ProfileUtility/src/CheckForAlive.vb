Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class CheckForAlive
    ''' <summary>
    ''' Broadcasts a probe and re-enables any Off-Line tab whose title contains a reply; an empty
    ''' address does nothing.
    ''' </summary>
    Public Shared Sub F4Ts(ScanAddress As String)
        Try
            If ScanAddress <> "" Then
                Const portNum As Integer = 44819 'port number
                Dim timeoo As Integer = 500   'time out in milliseconds
                Dim ByteSplit = ScanAddress.Split(".")
                'create udp connection to port
                Using udpClient As New UdpClient(portNum)
                'broadcast IP is provided  (Ignoring the Subnet Mask)
                Dim BroecastIp As String = ByteSplit(0) + "." + ByteSplit(1) + "." + ByteSplit(2) + ".255"
                'create broadcast end point
                Dim remoteipendpoint As New IPEndPoint(IPAddress.Parse(BroecastIp), portNum)
                'enable the system for broadcast
                udpClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.Broadcast, 1)
                udpClient.Client.EnableBroadcast = True
                'set up time out                 
                udpClient.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, timeoo)
                'push out data on broadcast
                Dim sendip As [Byte]() = Encoding.ASCII.GetBytes("Talvevan")
                udpClient.Send(sendip, sendip.Length, remoteipendpoint)

                'receive data on broadcast
                Dim data As [Byte]()
                Dim remoteendpoint As New IPEndPoint(IPAddress.Any, portNum)
                'create array 
                Dim Names(1, 50) As String
                Dim str As String = ""
                Dim i As Integer
                Dim j As Integer = 0
                ' Each receive waits up to 500 ms; the first timeout ends the collection.
                For i = 0 To 49
                    Try
                        'receive data on broadcast
                        data = udpClient.Receive(remoteendpoint)
                        str = Encoding.ASCII.GetString(data)
                        Names(j, i) = str 'col
                        j = j + 1
                        Names(j, i) = remoteendpoint.Address.ToString 'get the host ip address
                        j = 0
                    Catch e As SocketException
                        ' Checks for network socket timeout i.e. code 10060, if found then exist the code. 
                        'catches every code but 10060 msg
                        If e.SocketErrorCode = SocketError.TimedOut Then
                            Exit For
                        Else
                            MessageBox.Show("There was a problem polling the F4T network: " & e.Message)
                        End If
                    End Try
                Next
                j = 0
                i = 0
                udpClient.Close()
                udpClient.Dispose()
                For i = 0 To 49
                    ' Nothing also equals "", so the scan stops at the first slot a failed receive
                    ' left empty.
                    If Names(0, i) = "" Then Exit For
                    ' The probe goes to the port this socket listens on, so entries equal to the
                    ' probe text are skipped.
                    If Names(0, i) <> "Talvevan" Then
                        For j = 1 To MainStartup.MainTab.TabPages.Count - 1

                            If MainStartup.MainTab.TabPages(j).Text.Contains(Names(0, i)) And MainStartup.MainTab.TabPages(j).Text.Contains("Off-Line") Then
                                ' Refresh runs with tab 0 selected, then the previously selected
                                ' tab is restored.
                                Dim SelectedIndex As Integer = MainStartup.MainTab.SelectedIndex
                                MainStartup.MainTab.TabPages(j).Enabled = True
                                MainStartup.AutoDetectFlag = True
                                MainStartup.MainTab.SelectedIndex = 0
                                MainStartup.RefreshBtn.PerformClick()
                                MainStartup.MainTab.SelectedIndex = SelectedIndex
                            End If
                        Next
                    End If

                Next

                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try


    End Sub

End Class
