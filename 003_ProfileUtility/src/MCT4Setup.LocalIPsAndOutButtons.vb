' Lists this machine's distinct unicast IP addresses and tests whether a scanned address shares
' its first three octets with the address shown in IPLabel. IPLabel is set through the Keyboard1
' dialog, so CheckIPAddress compares against whatever was last entered there. Six OutButton
' handlers each flip their own button's caption between Used and Not Used, and the caption itself
' is the only stored state.
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Sockets

Partial Public Class MCT4Setup
    Inherits System.Windows.Forms.Form

    Public Function LocalIPs() As String()
        ' Flattens each interface's unicast addresses into string arrays, so IPv4 and IPv6
        ' addresses are both included.
        Dim adapters = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces().Select(Function(n) New With {.IPAddress = n.GetIPProperties().UnicastAddresses.Select(Function(a) a.Address.ToString()).ToArray()})
        Dim ips As String = ""

        Dim IPstring As String = ""

        For Each adapter In adapters
            For Each ip In adapter.IPAddress
                IPstring = CStr(ip)
                If (("," & ips & ",").IndexOf("," & IPstring & ",") < 0) Then
                    If (ips <> "") Then ips &= ","
                    ips &= IPstring
                End If
            Next
        Next
        ' With no addresses found, ips stays empty and Split returns a single empty element rather
        ' than an empty array.
        Return ips.Split(","c)
    End Function


    Public Function CheckIPAddress(ByVal index As Integer)
        Dim x As Integer = 0
        Dim flag1 As Boolean = False
        Dim thisArray = ScannedArray(index).Split(".")
        Dim allowed = IPLabel.Text.Split(".")

        For x = 0 To 2
            If x < allowed.Length AndAlso thisArray(x) = allowed(x) Then
                flag1 = True
            Else
                flag1 = False
            End If

            If flag1 = False Then Exit For
        Next

        Return flag1
    End Function

    Private Sub OutButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton1.Click

        ' Any caption other than Used, including the initial one, becomes Used.
        If OutButton1.Text = "Used" Then
            OutButton1.Text = "Not Used"
        Else
            OutButton1.Text = "Used"
        End If
    End Sub

    Private Sub OutButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton2.Click
        If OutButton2.Text = "Used" Then
            OutButton2.Text = "Not Used"
        Else
            OutButton2.Text = "Used"
        End If
    End Sub

    Private Sub OutButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton3.Click
        If OutButton3.Text = "Used" Then
            OutButton3.Text = "Not Used"
        Else
            OutButton3.Text = "Used"
        End If
    End Sub

    Private Sub OutButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton4.Click
        If OutButton4.Text = "Used" Then
            OutButton4.Text = "Not Used"
        Else
            OutButton4.Text = "Used"
        End If
    End Sub

    Private Sub OutButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton5.Click
        If OutButton5.Text = "Used" Then
            OutButton5.Text = "Not Used"
        Else
            OutButton5.Text = "Used"
        End If
    End Sub

    Private Sub OutButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutButton6.Click
        If OutButton6.Text = "Used" Then
            OutButton6.Text = "Not Used"
        Else
            OutButton6.Text = "Used"
        End If

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        ' An empty entry leaves the previous IPLabel value in place.
        If Keyboard1.Display1.Text <> "" Then
            IPLabel.Text = Keyboard1.Display1.Text
        End If

    End Sub

    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Close()


    End Sub

End Class
