' Keeps the four loop rows of the setup form in step with the profile block's four setpoints,
' using the text of SPLbl1–SPLbl4 as the only record of which loop feeds which setpoint. The
' loop-2 checkbox handler picks the first free setpoint, writes a "connected to SPn" message into
' SPLbl2 and stores the loop's title and slot on ControlMain. The Validated handlers of each row's
' unit and name boxes read those same label texts to route units into the PVn units boxes and
' names into SetupInfoTemp, so the message wording and its vbNewLine break must stay identical
' across every handler. A logged IP address check sits alongside.
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tries SP1 to SP4 in order for loop 2 and takes the first slot that no other row's label
    ''' claims; found makes every later slot test skip once one slot is taken.
    ''' </summary>
    Private Sub LP2CkBx_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LP2CkBx.CheckedChanged
        Dim found As Boolean = False

        ' Runs the search only when the box is checked, loop 2 is a cascade loop and IsLoaded is
        ' true; a check made while the form is still loading falls to the Else branch instead.
        If (LP2CkBx.Checked = True And LoopLbl2.Text.Contains("Cascade") = True) And IsLoaded = True Then
            ' SP1 is offered only when SPLbl1 says loop 1 is not connected at all and neither loop
            ' 3 nor loop 4 reports SP1; unlike later slots, no PVInputLbl check applies here.
            If (SPLbl1.Text.Contains("Cascade Loop is not connected") = True) And (SPLbl3.Text.Contains("Control Loop is connected" & vbNewLine & "to SP1") = False) And (SPLbl4.Text.Contains("Control Loop is connected" & vbNewLine & "to SP1") = False) Then
                If LPBtn2.Text = "YES" Then
                    ControlMain.PV1Title = CntrlTxBx2.Text
                    found = True
                    SPLbl2.Text = "Cascade Loop is connected" & vbNewLine & "to SP1 of Profile Block"
                    ControlMain.PV2Number = 1
                Else
                    ' Unchecking raises CheckedChanged again, so the Else branch runs re-entrantly
                    ' first; there is no Exit Sub, so the SP2 test below still runs with LPBtn2
                    ' unchanged and fails the same way if it is reached.
                    LP2CkBx.Checked = False
                End If

            End If
            ' Only a cascade message in SPLbl1 blocks SP2 here, while the SP3 and SP4 tests below
            ' reject any loop message.
            If (SPLbl1.Text.Contains("Cascade Loop is connected" & vbNewLine & "to SP2") = False) And (SPLbl3.Text.Contains("Control Loop is connected" & vbNewLine & "to SP2") = False) And (SPLbl4.Text.Contains("Control Loop is connected" & vbNewLine & "to SP2") = False) Then
                ' Example: if loop 3 already holds SP1 but SP2 is free and PVInputLbl2 is not
                ' "None", loop 2 takes SP2 and the SP3 and SP4 blocks are skipped because found is
                ' now true.
                If found = False Then
                    If LPBtn2.Text = "YES" And PVInputLbl2.Text <> "None" Then
                        ControlMain.PV2Title = CntrlTxBx2.Text
                        found = True
                        SPLbl2.Text = "Cascade Loop is connected" & vbNewLine & "to SP2 of Profile Block"
                        ControlMain.PV2Number = 2
                    Else
                        ' A free slot whose PV input is "None" ends the whole search here; later
                        ' slots are not tried, so SP2 free with no input means SP3 and SP4 are
                        ' never offered.
                        LP2CkBx.Checked = False
                        Exit Sub
                    End If
                End If
            End If
            ' For SP3 and SP4 SPLbl1 must not hold that setpoint either, as a cascade or control loop.
            If (SPLbl1.Text.Contains("Loop is connected" & vbNewLine & "to SP3") = False) And (SPLbl3.Text.Contains("Control Loop is connected" & vbNewLine & "to SP3") = False) And (SPLbl4.Text.Contains("Control Loop is connected" & vbNewLine & "to SP3") = False) Then
                If found = False Then
                    If LPBtn2.Text = "YES" And PVInputLbl3.Text <> "None" Then
                        ControlMain.PV3Title = CntrlTxBx2.Text
                        found = True
                        SPLbl2.Text = "Cascade Loop is connected" & vbNewLine & "to SP3 of Profile Block"
                        ' PV2Number holds the setpoint index (1 to 4) that loop 2 ended up on, not
                        ' the PV number of that setpoint.
                        ControlMain.PV2Number = 3
                    Else
                        LP2CkBx.Checked = False
                        Exit Sub
                    End If
                End If
            End If
            If (SPLbl1.Text.Contains("Loop is connected" & vbNewLine & "to SP4") = False) And (SPLbl3.Text.Contains("Control Loop is connected" & vbNewLine & "to SP4") = False) And (SPLbl4.Text.Contains("Control Loop is connected" & vbNewLine & "to SP4") = False) Then
                If found = False Then
                    If LPBtn2.Text = "YES" And PVInputLbl4.Text <> "None" Then
                        ControlMain.PV4Title = CntrlTxBx2.Text
                        found = True
                        SPLbl2.Text = "Cascade Loop is connected" & vbNewLine & "to SP4 of Profile Block"
                        ControlMain.PV2Number = 4
                    Else
                        ' If all four slot tests fail, found stays false and the box stays checked
                        ' with SPLbl2 unchanged.
                        LP2CkBx.Checked = False
                    End If
                End If
            End If
        Else
            ' Reached on uncheck, for a non-cascade loop, or before load; cascade messages are
            ' reset, while a "Control" message is left alone. The ControlMain values set above are
            ' not cleared here.
            If SPLbl2.Text.Contains("Control") = False Then
                SPLbl2.Text = "Cascade Loop is not connected" & vbNewLine & "to Profile Block"
            End If
        End If
    End Sub
    Private Function ValidateIPAddress(ipAddress As String) As Boolean
        WriteToLog("=== Starting IP Address Validation ===")
        WriteToLog($"Input IP address: {ipAddress}")

        Try
            ' Check if empty or null
            If String.IsNullOrEmpty(ipAddress) Then
                WriteToLog("IP address is null or empty")
                Return False
            End If

            ' Split into parts
            Dim parts() As String = ipAddress.Split("."c)
            WriteToLog($"Number of IP address parts: {parts.Length}")

            ' Check number of parts
            If parts.Length <> 4 Then
                WriteToLog($"Invalid number of parts in IP address. Expected: 4, Got: {parts.Length}")
                Return False
            End If

            ' Check each part
            For i As Integer = 0 To parts.Length - 1
                WriteToLog($"Validating part {i + 1}: {parts(i)}")

                Dim num As Integer
                ' Integer.TryParse with default styles allows surrounding spaces and a leading
                ' sign, so " 1" and "+1" both pass, and "-0" passes the range test below.
                If Not Integer.TryParse(parts(i), num) Then
                    WriteToLog($"Part {i + 1} is not a valid number: {parts(i)}")
                    Return False
                End If

                If num < 0 Or num > 255 Then
                    WriteToLog($"Part {i + 1} is out of range (0-255): {num}")
                    Return False
                End If

                WriteToLog($"Part {i + 1} validated successfully: {num}")
            Next

            WriteToLog($"=== IP Address Validation Successful: {ipAddress} ===")
            Return True

        Catch ex As Exception
            WriteToLog("=== IP Address Validation Error ===")
            WriteToLog($"Error Type: {ex.GetType().FullName}")
            WriteToLog($"Error Message: {ex.Message}")
            WriteToLog($"Stack Trace: {ex.StackTrace}")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' For each setpoint that SPLbl1 says loop 1 feeds, copies loop 1's units into that PVn units
    ''' box, prefixing Chr(176) to a bare "F" or "C"; then rewrites the box's own bare "F"/"C" the
    ''' same way.
    ''' </summary>
    Private Sub CntrlUnitLbl1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlUnitLbl1.Validated
        ' Matching on "is connected" plus the line break skips "is not connected" messages, so a
        ' row with no setpoint copies nothing.
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            If CntrlUnitLbl1.Text = "F" Or CntrlUnitLbl1.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl1.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl1.Text
            End If
        End If
        ' This rewrite comes after the copies so they still see the raw letter; example: typing
        ' "C" with loop 1 on SP2 sets PV2UnitsTxBx and this box both to Chr(176) & "C". Text that
        ' already has the prefix is copied unchanged.
        If CntrlUnitLbl1.Text = "F" Then
            CntrlUnitLbl1.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl1.Text = "C" Then
            CntrlUnitLbl1.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same unit routing as loop 1's handler, driven by SPLbl2, so loop 2's setpoint decides which
    ''' PVn units box receives the value.
    ''' </summary>
    Private Sub CntrlUnitLbl2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlUnitLbl2.Validated
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            If CntrlUnitLbl2.Text = "F" Or CntrlUnitLbl2.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl2.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl2.Text
            End If
        End If
        If CntrlUnitLbl2.Text = "F" Then
            CntrlUnitLbl2.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl2.Text = "C" Then
            CntrlUnitLbl2.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same unit routing for loop 3, keyed on SPLbl3's connection message.
    ''' </summary>
    Private Sub CntrlUnitLbl3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlUnitLbl3.Validated
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            If CntrlUnitLbl3.Text = "F" Or CntrlUnitLbl3.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl3.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl3.Text
            End If
        End If
        If CntrlUnitLbl3.Text = "F" Then
            CntrlUnitLbl3.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl3.Text = "C" Then
            CntrlUnitLbl3.Text = Chr(176) & "C"
        End If
    End Sub
    ''' <summary>
    ''' Same unit routing for loop 4, keyed on SPLbl4's connection message.
    ''' </summary>
    Private Sub CntrlUnitLbl4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlUnitLbl4.Validated
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV1UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV1UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV2UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV2UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV3UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV3UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            If CntrlUnitLbl4.Text = "F" Or CntrlUnitLbl4.Text = "C" Then
                PV4UnitsTxBx.Text = Chr(176) & CntrlUnitLbl4.Text
            Else
                PV4UnitsTxBx.Text = CntrlUnitLbl4.Text
            End If
        End If
        If CntrlUnitLbl4.Text = "F" Then
            CntrlUnitLbl4.Text = Chr(176) & "F"
        End If
        If CntrlUnitLbl4.Text = "C" Then
            CntrlUnitLbl4.Text = Chr(176) & "C"
        End If
    End Sub

    ''' <summary>
    ''' Stores loop 1's name into SetupInfoTemp's PVn name for whichever setpoint SPLbl1 reports; if
    ''' the label reports no connection, nothing is stored and earlier names stay as they were.
    ''' </summary>
    Private Sub CntrlTxBx1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlTxBx1.Validated
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            SetupInfoTemp.PV3Name = CntrlTxBx1.Text
        End If
        If SPLbl1.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            SetupInfoTemp.PV4Name = CntrlTxBx1.Text
        End If
    End Sub
    ''' <summary>
    ''' Loop 2's name goes to the PVn name that SPLbl2 reports, the label written by the checkbox
    ''' handler above.
    ''' </summary>
    Private Sub CntrlTxBx2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlTxBx2.Validated
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            SetupInfoTemp.PV3Name = CntrlTxBx2.Text
        End If
        If SPLbl2.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            SetupInfoTemp.PV4Name = CntrlTxBx2.Text
        End If
    End Sub
    ''' <summary>
    ''' Loop 3's name goes to the PVn name that SPLbl3 reports.
    ''' </summary>
    Private Sub CntrlTxBx3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlTxBx3.Validated
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            SetupInfoTemp.PV3Name = CntrlTxBx3.Text
        End If
        If SPLbl3.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            SetupInfoTemp.PV4Name = CntrlTxBx3.Text
        End If
    End Sub
    ''' <summary>
    ''' Loop 4's name goes to the PVn name that SPLbl4 reports.
    ''' </summary>
    Private Sub CntrlTxBx4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CntrlTxBx4.Validated
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP1") = True Then
            SetupInfoTemp.PV1Name = CntrlTxBx4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP2") = True Then
            SetupInfoTemp.PV2Name = CntrlTxBx4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP3") = True Then
            SetupInfoTemp.PV3Name = CntrlTxBx4.Text
        End If
        If SPLbl4.Text.Contains("is connected" & vbNewLine & "to SP4") = True Then
            SetupInfoTemp.PV4Name = CntrlTxBx4.Text
        End If
    End Sub

End Class
