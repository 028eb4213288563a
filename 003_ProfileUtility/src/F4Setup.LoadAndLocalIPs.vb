' Sets up the setup form when it opens: it optionally rescales the form, fills the serial-port and
' default control values, and shows the PC's addresses. Load copies the colon-free entries of
' IParray into ScannedArray, which PopulateIPAddresses then shows unless ScanErrorFlag is set.
' LocalIPs separately gathers the addresses of active adapters as a string array. The three Try
' blocks in Load are independent, so a DNS or label failure does not stop the later steps.
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Partial Public Class F4Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. Any exception in the first Try block is shown to the user,
    ''' and every default set after the failing line is skipped.
    ''' </summary>
    Private Sub F4Setup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ch As String
        Dim x As Integer
        Dim SendCnt As Integer
        Dim OSVer As Version = Environment.OSVersion.Version
        Try
            ' Scaling is skipped on OS version 6.1 or when DisplayScale is set. Because And and Or
            ' are not short-circuit here, both sides are always evaluated.
            If (OSVer.Major = 6 And OSVer.Minor = 1) Or (MainStartup.Menus.DisplayScale = True) Then
                'do not scale
            Else
                Dim heightScale As Single = 0
                ' The extra factor applies to both width and height. For example, with widthScale
                ' 1.25 and TestScale not 1.5 it is 0.75, so a 400-wide form becomes 400 × 1.25 ×
                ' 0.75 = 375.
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        heightScale = 1
                    Else
                        heightScale = 0.75
                    End If
                Else
                    heightScale = 1
                End If
                rs.FindAllControls(Me)
                ' NewSize is computed from the current size, and the old Width and Height are
                ' passed below before Me.Size changes. Assigning Me.Size first would pass the new
                ' size as the old one.
                Dim NewSize As Size = New Size(CInt(Size.Width * MainStartup.widthScale * heightScale), CInt(Height * MainStartup.heightScale * heightScale))
                rs.ResizeAllControls(Me, Width, Height, NewSize)
                rs.FindAllControls(IPLabelGrpBx)
                rs.ResizeAllGroupBoxControls(IPLabelGrpBx, 133, 143)
                Me.Size = NewSize
            End If
            Me.TopMost = True

            ' Setting ScanErrorFlag here makes PopulateIPAddresses a no-op when scanning is
            ' disabled.
            If MainStartup.ScanEnabled = False Then
                Me.IPNoteLbl.Visible = False
                Me.IPLabelGrpBx.Visible = False
                Me.IpInfoLbl.Visible = False
                ScanErrorFlag = True
            Else
                ScanErrorFlag = False
            End If


            Me.InputScaleCmBx.SelectedIndex = 1


            SendCnt = 0
            For x = 0 To IParray.Length - 1
                If IParray(x).IndexOf(":") <> -1 Then
                    IParray(x) = ""
                Else
                    ReDim Preserve ScannedArray(SendCnt)
                    ScannedArray(SendCnt) = IParray(x)
                    SendCnt += 1

                End If
            Next x

            myPort = SerialPort.GetPortNames  'changed system.to get port names 6/20/13

            ' With no ports, UBound is -1 and the loop never runs, leaving x at 0. Otherwise x
            ' ends at the port count, which the check below relies on.
            For x = 0 To UBound(myPort)
                PortCmboBx.Items.Add(myPort(x))
            Next x
            If x > 0 Then
                PortCmboBx.Text = PortCmboBx.Items.Item(0)
                PortCmboBx.SelectedIndex = 0
            End If
            Me.BaudRateCmboBx.SelectedItem = "9600"

            'set default values for comboboxes
            Me.LoopCmboBx1.SelectedIndex = 0
            Me.LoopCmboBx2.SelectedIndex = 0
            Me.LoopCmboBx3.SelectedIndex = 1


            'set default button values
            SensorPresentBtn1.Text = "YES"
            SensorPresentBtn2.Text = "NO"
            SensorPresentBtn3.Text = "NO"


            OutButton1.Text = "Not Used"
            OutButton2.Text = "Not Used"
            OutButton3.Text = "Not Used"
            OutButton4.Text = "Not Used"
            OutButton5.Text = "Not Used"
            OutButton6.Text = "Not Used"
            OutButton7.Text = "Not Used"
            OutButton8.Text = "Not Used"
            AlarmButton1.Text = "Not Used"
            AlarmButton2.Text = "Not Used"


        Catch ex1 As Exception
            MessageBox.Show("Exception 1: " & ex1.Message)
            MessageBox.Show("Stack Trace 1: " & vbCrLf & ex1.StackTrace)
        End Try

        Try
            Dim hostEntry As IPHostEntry
            ' A lookup failure here is reported but does not prevent the address labels from being
            ' filled in the next block.
            hostEntry = Dns.GetHostEntry(Dns.GetHostName)
            For Each theaddress As IPAddress In hostEntry.AddressList
                If theaddress.AddressFamily = AddressFamily.InterNetwork Then
                    ch = theaddress.ToString
                End If
            Next theaddress
        Catch ex2 As Exception
            MessageBox.Show("Exception 2: " & ex2.Message)
            MessageBox.Show("Stack Trace 2: " & vbCrLf & ex2.StackTrace)
        End Try

        ' The note label is headed by the machine name assigned here.
        ch = My.Computer.Name

        Try

            PopulateIPAddresses()

        Catch ex As Exception
            MessageBox.Show("Exception 3: " & ex.Message)
            MessageBox.Show("Stack Trace 3: " & vbCrLf & ex.StackTrace)
        End Try

        IPNoteLbl.Text = ch & vbCrLf & "List of IP Addresses" & vbCrLf & "on this PC:"
        ModbusRTUCkBx.Checked = False
        ' Turning the box off and then on makes Checked change to True during this call, so any
        ' CheckedChanged handler runs even if the box was already checked.
        ModbusRTUCkBx.Checked = True

    End Sub

    ''' <summary>
    ''' Fills up to six address labels from ScannedArray in order, hiding the unused ones, as the
    ''' other setup forms do. Does nothing while ScanErrorFlag is set.
    ''' </summary>
    Public Sub PopulateIPAddresses()
        If Not ScanErrorFlag Then
            Try
                Dim Lbls() As Label = {IPLbl1, IPlbl2, IPLbl3, IPLbl4, IPLbl5, IPLbl6}
                ' A Nothing array counts as zero entries, hiding all six labels. Entries past the
                ' sixth are ignored, and with three entries labels 1–3 are shown while 4–6 are
                ' hidden.
                Dim Count As Integer = If(ScannedArray Is Nothing, 0, ScannedArray.Length)
                For x = 0 To Lbls.Length - 1
                    Lbls(x).Visible = x < Count
                    If x < Count Then Lbls(x).Text = ScannedArray(x).ToString
                Next
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the addresses of the adapters that are up, both IPv4 and IPv6, without repeats.
    ''' With no addresses it returns one empty string.
    ''' </summary>
    Public Function LocalIPs() As String()
        Dim ips As String = ""
        For Each nic In NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Adapters in any state other than Up contribute nothing.
            If nic.OperationalStatus <> NetworkInformation.OperationalStatus.Up Then Continue For
            For Each ua In nic.GetIPProperties().UnicastAddresses
                Dim ip As String = ua.Address.ToString()
                ' Duplicates are found by re-splitting the comma-joined text on each address, so
                ' each address is kept once, in first-seen order.
                If Array.IndexOf(ips.Split(","c), ip) < 0 Then
                    If ips <> "" Then ips &= ","
                    ips &= ip
                End If
            Next
        Next
        Return ips.Split(","c)
    End Function

End Class
