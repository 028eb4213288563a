' Configures the network address of one of fifty meter communication controls on the main startup
' form when the operator clicks the IP address button. The channel defaults to the slot after the
' last row of the main grid; when an existing RUI gateway is selected, the channel stored for it
' in CommsArray is used instead. A modal on-screen keyboard collects the address, which is
' validated and written into the chosen control as four parts. The form's IP labels and address
' list are then refreshed and CheckF4TConnection is called. ComPort is shared form state, and each
' click overwrites it before the dialog opens.
Imports AxMBAXPLib
Imports System.Net
Imports ProfileUtilities
Imports MBAXLib
Imports Profile.RUIAdapter.AutoSetup
Imports System.Net.NetworkInformation
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Net.Mime.MediaTypeNames
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Linq.Expressions
Imports MBAXLib.MBAXlib
Imports Profile.RUIAdapter.Client
Imports Profile.RUIAdapter.Models

Partial Public Class PM_Setup
    Inherits System.Windows.Forms.Form

    Private Sub IPaddressBtn_Click(sender As Object, e As EventArgs) Handles IPaddressBtn.Click
        Dim Connectcount As Short
        Dim Meterindex As Short
        Connectcount = MainStartup.DataGridView1.RowCount + 1
        ' Both values start at one past the grid's row count, so with 3 rows the new meter gets
        ' index 4 and AxMbaxp4 is used.
        Meterindex = MainStartup.DataGridView1.RowCount + 1

        If RuiNameLstBx.SelectedIndex <> -1 Then
            ' An existing gateway is used only when the RUI box is checked and the selection is
            ' not the Add New RUI entry. Its channel is read from CommsArray at the same list
            ' position and replaces the default.
            If RuiCkBx.Checked = True And RuiNameLstBx.SelectedItem.ToString <> "Add New RUI" Then
                Meterindex = CommsArray(RuiNameLstBx.SelectedIndex)
            End If

        Else
            ' With no selection the warning is shown, but the handler carries on with the default
            ' index.
            If RuiCkBx.Checked = True Then
                MessageBox.Show("Please select and RUI Gateway to use or a New RUI Gateway!")
            End If
        End If
        ' Meterindex values outside 1 to 50 have no channel, so the message is shown and no
        ' address is assigned.
        Select Case Meterindex
            Case 1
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
        ' Clearing the display first means empty text after the dialog closes counts as no entry,
        ' so a previous address is not applied again.
        Keyboard1.Display1.Text = ""

        ' CheckLbl stays visible through the dialog and the connection check. It is hidden at the
        ' end on every path that gets past channel selection.
        CheckLbl.Visible = True

        ' ShowDialog blocks until the keyboard form closes, so the text read below is whatever the
        ' operator left in the display.
        Keyboard1.ShowDialog()

        If Keyboard1.Display1.Text <> "" Then
            Dim _ip As IPAddress = Nothing
            ' TryParse also accepts short or IPv6 forms such as "10.1" or "::1". Splitting those
            ' on "." yields fewer than four parts, so they are rejected here as well.
            If Not IPAddress.TryParse(Keyboard1.Display1.Text, _ip) OrElse Keyboard1.Display1.Text.Split(".").Length <> 4 Then
                MsgBox("Invalid Address, Enter IP format as XXX.XXX.XXX.XXX")
            Else
                Dim splitIpAddress() = Keyboard1.Display1.Text.Split(".")
                Try

                    ComPort.IPAddr1 = splitIpAddress(0)
                    ComPort.IPAddr2 = splitIpAddress(1)
                    ComPort.IPAddr3 = splitIpAddress(2)
                    ComPort.IPAddr4 = splitIpAddress(3)
                    IPLabel.Text = Keyboard1.Display1.Text
                    PopulateIPAddresses()

                    Dim thisPC As String
                    thisPC = My.Computer.Name
                    IPNoteLbl.Text = thisPC & vbCrLf & "List of IP Addresses" & vbCrLf & "on this PC:"
                    ' This runs only after all four parts are stored on the control, so the check
                    ' works against the new address; the typed text is passed as well.
                    CheckF4TConnection(ComPort, Keyboard1.Display1.Text)
                    IPAddressLstBx.Visible = False
                Catch exception As Exception
                    MessageBox.Show("IPAddress was entered in the wrong format XXX.XXX.XXX.XXX")
                End Try
            End If

        End If
        ' This runs on every path past channel selection, including cancel or invalid entry, so
        ' after a successful entry the address list is filled twice.
        Call PopulateIPAddresses()
        CheckLbl.Visible = False
    End Sub
End Class
