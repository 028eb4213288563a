' Drives discovery of F4T addresses on the Communications tab of the Setup form, and keeps the
' setup captions and settings in step with the user's clicks. A timer tick first picks the lowest
' unused SettingsF4T file number and hands it to SelectForm.Used. It then checks the six IP labels
' and passes each distinct valid address to ScanIP.Adresses, and updates the list box, status
' label, progress bar and tabs from IPfoundFlag. Selecting a tab starts or stops that timer and
' runs Communications.Init once. The toggle buttons keep their state in their own Text, which the
' chamber-type list rewrites before it calls CheckPV1PV2.
Imports System.IO
Imports System.Net
Imports System.Timers
Imports Profile.Utility.HMISetup.ChamberBitNames

Partial Public Class Setup
    Inherits Form

    ''' <summary>
    ''' Each tick runs the whole scan pass from the start. Every failure inside is swallowed or
    ''' logged, so one bad tick never stops the timer. The timer stops only when IPfoundFlag is set,
    ''' or when the user leaves the Communications tab.
    ''' </summary>
    Private Sub F4TScanTimer_Tick(sender As Object, e As EventArgs) Handles F4TScanTimer.Tick
        Try
            Dim SendIP1Text As String = "0"
            Dim SendIPSplitString() As String = New String(6) {}
            SendIPSplitString = SendIP1Text.Split(New Char() {"."c}) ' with only a single "delimiter"

            Dim defaultConFile As String = ""
            Dim MaxCount As Int16 = 0

            ' Without the main grid there is nothing to register against, so the tick ends before
            ' any file, device or UI work.
            If MainStartup.DataGridView1 IsNot Nothing Then
                MaxCount = MainStartup.DataGridView1.RowCount + 1
                MaxCount = CShort(MainStartup.DataGridView1.RowCount + 1)
            Else
                Exit Sub
            End If

            Dim CheckForOpen As Boolean = False

            ' Settings files live in CommonApplicationData\ProcessView\Settings, which is shared
            ' by all users of the machine rather than stored per user.
            Dim settingsDirPath As String = Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
                "ProcessView\Settings")
            ' Scanning runs only once the first IP label no longer reads "Label4". If IPLbl1F is
            ' Nothing, the null-conditional gives Nothing, which VB compares as an empty string,
            ' so the block still runs.
            If IPLbl1F?.Text <> "Label4" Then
                ScanLbl1.Visible = False

                'Find the first settings file number that is not used yet (SettingsF4T1, SettingsF4T2, etc.)
                For J = 1 To 50
                    Try
                        ' Probes SettingsF4T1.XML, SettingsF4T2.XML and so on up to 50, and stops
                        ' at the first missing file. For example, if files 1 and 2 exist but 3
                        ' does not, MaxCount becomes 3. If all 50 exist, CheckForOpen stays False
                        ' and SelectForm.Used is not called on this tick.
                        If File.Exists(Path.Combine(settingsDirPath, $"SettingsF4T{J}.XML")) = False Then
                            MaxCount = CType(J, Int16)
                            ' SettingsF4T1.XML
                            Dim FreeFileNumber As Int16 = J
                            CheckForOpen = True
                            Exit For
                        End If
                    Catch ex As Exception

                    End Try
                Next J

                If CheckForOpen = True Then
                    ' SelectForm.Used receives the free file number and the form's shared settings
                    ' objects. Any exception it raises is dropped, so the IP scan below runs
                    ' whether or not this step succeeds.
                    Try
                        'Leave this in if the first one does not open, this might help if it is the first in the array (0 or 1?)
                        'Need to make sure the settings file exists or make sure its csome other way.
                        SelectForm.Used(MaxCount, ControlMain, ComPort, SetupInfoTemp, Control, Alarm1, Alarm2, defaultConFile,
                                        Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit,
                                        F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit,
                                        DataLogSettingsTemp, Variables, Analog, Database,
                                        ReportSettingsTemp, Tolerance, PidSets)
                    Catch ex As Exception

                    End Try
                End If
                CheckForOpen = False
                Dim F4TIPList As List(Of String)
                Try
                    ' A failure here is ignored, so the label checks and address scan continue
                    ' regardless.
                    ComPort.LicenseKey("XXXX-XXXX-XXXX-XXXX-XXXX-XXXX")
                Catch ex As Exception

                End Try
                ' Guards against a tick that arrives after the list box is gone. Every later
                ' branch writes to IPAddressLstBx, so leaving here avoids touching a disposed
                ' control.
                If IPAddressLstBx Is Nothing OrElse IPAddressLstBx.IsDisposed Then
                    Exit Sub
                End If
                ' Create a list of the IP labels and their text
                Dim ipLabels = New List(Of Tuple(Of Label, String)) From {
                        Tuple.Create(IPLbl1F, If(IPLbl1F?.Text, "")),
                        Tuple.Create(IPLbl2F, If(IPLbl2F?.Text, "")),
                        Tuple.Create(IPLbl3F, If(IPLbl3F?.Text, "")),
                        Tuple.Create(IPLbl4F, If(IPLbl4F?.Text, "")),
                        Tuple.Create(IPLbl5F, If(IPLbl5F?.Text, "")),
                        Tuple.Create(IPLbl6F, If(IPLbl6F?.Text, ""))
                    }
                ' The list is rebuilt on every tick, so duplicates are detected only among the
                ' labels read in this pass, not against earlier ticks.
                F4TIPList = New List(Of String)()

                For y = 0 To ipLabels.Count - 1
                    Dim ipLabel As Label = ipLabels(y).Item1
                    Dim ipString As String = ipLabels(y).Item2

                    ' Validate label object
                    If ipLabel Is Nothing Then
                        ' The label checks run in order: a missing label, then a hidden one, then
                        ' a blank or "0" text, then text that does not parse as an address. Each
                        ' one skips the label without affecting the others.
                        Continue For
                    End If

                    ' Check visibility property
                    If Not ipLabel.Visible Then
                        Continue For
                    End If

                    ' Skip invalid or placeholder values
                    If String.IsNullOrWhiteSpace(ipString) OrElse
                            ipString = "0" Then
                        Continue For
                    End If
                    Try
                        ' Parsing works only as a format check. Any text that IPAddress.Parse
                        ' rejects, such as "192.168.1", jumps to the next label.
                        Dim family = IPAddress.Parse(ipString).AddressFamily
                    Catch ex As Exception
                        Continue For
                    End Try

                    Dim isUnique As Boolean = True
                    ' Check uniqueness against existing IPs and valid IPs
                    Dim existingIP As String

                    For Each existingIP In F4TIPList
                        ' Duplicate detection goes through IPEqual rather than plain string
                        ' equality. If IPEqual matches the addresses on labels 2 and 5, only label
                        ' 2's address goes on to ScanIP.Adresses.
                        If IPEqual(existingIP, ipString) Then
                            isUnique = False
                            Exit For
                        End If
                    Next

                    ' Process only unique, valid IPs
                    If isUnique Then
                        Try
                            ' Adresses is called before the address is recorded. If it throws, the
                            ' address is not added, and a later label carrying the same address
                            ' gets another attempt.
                            ScanIP.Adresses(ipString)
                            F4TIPList.Add(ipString)

                            ' Update progress
                            If y = 3 Then
                                ' The progress bar moves to 40 only when the fourth label (y = 3)
                                ' is accepted. If that label is skipped, a duplicate, or fails in
                                ' Adresses, the bar keeps its previous value. InvokeRequired sends
                                ' the write to the form's thread when the tick arrives from
                                ' another thread.
                                If InvokeRequired Then
                                    Invoke(New Action(Sub()
                                                          ScanProgressBar.Value = 40
                                                      End Sub))
                                Else
                                    ScanProgressBar.Value = 40
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    End If
                Next

                ' This test looks only at whether any IP label is visible, not at whether an
                ' address was accepted. A single visible label showing "0" still hides the
                ' progress bar and moves on to the IPfoundFlag check.
                If ipLabels.Any(Function(lbl) lbl.Item1 IsNot Nothing AndAlso lbl.Item1.Visible) Then ' Found something
                    If InvokeRequired Then
                        Invoke(New Action(Sub() ScanProgressBar.Visible = False))
                    Else
                        ScanProgressBar.Visible = False
                    End If

                    ' Configure UI based on results
                    If IPfoundFlag = True Then
                        ' IPfoundFlag is read here but not set in this file. Once it is set, the
                        ' timer stops, so discovery ends until SetupTab_Selected enables the timer
                        ' again.
                        F4TScanTimer.Enabled = False
                        If InvokeRequired Then
                            Invoke(New Action(Sub()
                                                  ScanLbl1.ForeColor = Color.Green
                                                  IPAddressLstBx.Visible = True
                                                  ListBoxFlag = True
                                              End Sub))
                        Else
                            ScanLbl1.ForeColor = Color.Green
                            IPAddressLstBx.Visible = True
                            ListBoxFlag = True
                        End If
                        ' Handle different list box states
                        If IPAddressLstBx.Items.Count = 1 Then
                            ' Single item found
                            Try
                                If InvokeRequired Then
                                    Invoke(New Action(Sub() IPAddressLstBx.SelectedIndex = 0))
                                Else
                                    IPAddressLstBx.SelectedIndex = 0
                                End If
                                ScanLbl1.Text = "F4T Discovered On Network:"
                            Catch ex As Exception
                            End Try
                        Else
                            ' Multiple items found
                            Try
                                If InvokeRequired Then
                                    Invoke(New Action(Sub() IPAddressLstBx.SelectedIndex = -1))
                                Else
                                    IPAddressLstBx.SelectedIndex = -1
                                End If
                                ScanLbl1.Text = "Multiple F4T's Discovered" & vbCrLf & "Choose An F4T to Add:"
                            Catch ex As Exception
                            End Try
                        End If
                    Else
                        ' No valid IPs found
                        If InvokeRequired Then
                            ' When nothing is found, the list is hidden and a red message is
                            ' shown. The thumbs-up image and connect label are hidden too, so they
                            ' cannot imply a connection.
                            Invoke(New Action(Sub()
                                                  IPAddressLstBx.Visible = False
                                                  ScanLbl1.Visible = True
                                                  ScanLbl1.Text = "No F4T IP Addresses found!"
                                                  ScanLbl1.ForeColor = Color.Red
                                                  ThumbsUpPxBx.Visible = False
                                                  ConnectLbl.Visible = False
                                              End Sub))
                        Else
                            IPAddressLstBx.Visible = False
                            ScanLbl1.Visible = True
                            ScanLbl1.Text = "No F4T IP Addresses found!"
                            ScanLbl1.ForeColor = Color.Red
                            ThumbsUpPxBx.Visible = False
                            ConnectLbl.Visible = False
                        End If

                        ' Disable tabs if necessary
                        If SetupTab IsNot Nothing AndAlso SetupTab.TabPages IsNot Nothing Then
                            ' Using a safer approach to handle the loop range
                            Dim maxTabIndex As Integer = Math.Min(5, SetupTab.TabPages.Count - 1)
                            For x = 1 To maxTabIndex
                                Try
                                    ' Force UI thread for all UI operations
                                    If InvokeRequired Then
                                        Invoke(New Action(Sub()
                                                              SetupTab.TabPages(x).Enabled = False
                                                          End Sub))
                                    Else
                                        SetupTab.TabPages(x).Enabled = False
                                    End If
                                Catch ex As ArgumentOutOfRangeException
                                    ' Specifically catch and handle range errors
                                Catch ex As Exception
                                End Try
                            Next
                        End If
                    End If
                End If

            End If
        Catch ex As Exception
            ' The log line carries a millisecond timestamp, the message, the stack trace and the
            ' inner exception's message, or "None". The exception is not rethrown, so the tick
            ' ends quietly and the timer keeps its enabled state.
            Dim exceptionMessage As String = $"Exception in F4TScanTimer_Tick at {DateTime.Now:yyyy-MM-dd HH:mm:ss.fff}: {ex.Message}{vbCrLf}Stack Trace: {ex.StackTrace}{vbCrLf}Inner Exception: {If(ex.InnerException IsNot Nothing, ex.InnerException.Message, "None")}"
            System.Diagnostics.Trace.WriteLine(exceptionMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the discovery timer only while the Communications tab is selected, and initialises the
    ''' communications page on the first visit to tab index 1.
    ''' </summary>
    Private Sub SetupTab_Selected(sender As Object, e As TabControlEventArgs) Handles SetupTab.Selected

        Dim tab = SetupTab.SelectedTab
        If tab IsNot Nothing Then
            ' The tab is matched by its caption, so renaming the tab stops the timer from ever
            ' starting. The Init call below is keyed to index 1 instead, so the two checks must be
            ' kept pointing at the same page.
            If tab.Text = "Communications" Then
                F4TScanTimer.Enabled = True
            Else
                F4TScanTimer.Enabled = False
            End If
        End If

        If SetupTab.SelectedIndex = 1 Then
            Dim dummy As Boolean = False
            ' FirstTimeFlag is set only after Init returns. If Init throws, the flag stays False
            ' and the next selection of index 1 retries the initialisation.
            If FirstTimeFlag = False Then 'because DirectCast is slow. It was being done every time the tab was clicked!
                Communications.Init(FileName1, SetupInfoTemp, dummy, Me, Nothing)
                FirstTimeFlag = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' The button's Text is its only stored state. "Digital" flips to "Analog", and any other text,
    ''' including an empty string, becomes "Digital".
    ''' </summary>
    Private Sub Var5Type_Click(sender As Object, e As EventArgs) Handles Var5Type.Click
        If Var5Type.Text = "Digital" Then
            Var5Type.Text = "Analog"
        Else
            Var5Type.Text = "Digital"
        End If
    End Sub


    ''' <summary>
    ''' Same two-state flip as Var5Type: only the exact text "Digital" turns into "Analog".
    ''' </summary>
    Private Sub Var6Type_Click(sender As Object, e As EventArgs) Handles Var6Type.Click
        If Var6Type.Text = "Digital" Then
            Var6Type.Text = "Analog"
        Else
            Var6Type.Text = "Digital"
        End If
    End Sub

    ''' <summary>
    ''' Same flip for variable 7. The comparison is case-sensitive, so "digital" would become
    ''' "Digital".
    ''' </summary>
    Private Sub Var7Type_Click(sender As Object, e As EventArgs) Handles Var7Type.Click
        If Var7Type.Text = "Digital" Then
            Var7Type.Text = "Analog"
        Else
            Var7Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var8Type_Click(sender As Object, e As EventArgs) Handles Var8Type.Click
        If Var8Type.Text = "Digital" Then
            Var8Type.Text = "Analog"
        Else
            Var8Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var9Type_Click(sender As Object, e As EventArgs) Handles Var9Type.Click
        If Var9Type.Text = "Digital" Then
            Var9Type.Text = "Analog"
        Else
            Var9Type.Text = "Digital"
        End If
    End Sub

    ''' <summary>
    ''' Variables 10 to 12 repeat the same Digital/Analog flip for their own buttons.
    ''' </summary>
    Private Sub Var10Type_Click(sender As Object, e As EventArgs) Handles Var10Type.Click
        If Var10Type.Text = "Digital" Then
            Var10Type.Text = "Analog"
        Else
            Var10Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var11Type_Click(sender As Object, e As EventArgs) Handles Var11Type.Click
        If Var11Type.Text = "Digital" Then
            Var11Type.Text = "Analog"
        Else
            Var11Type.Text = "Digital"
        End If
    End Sub

    Private Sub Var12Type_Click(sender As Object, e As EventArgs) Handles Var12Type.Click
        If Var12Type.Text = "Digital" Then
            Var12Type.Text = "Analog"
        Else
            Var12Type.Text = "Digital"
        End If
    End Sub


    ''' <summary>
    ''' Stores used/unused state in the button's Text. Only the exact text "Used" turns into "Not
    ''' Used", and anything else, including an empty string, becomes "Used".
    ''' </summary>
    Private Sub VarButton5_Click(sender As Object, e As EventArgs) Handles VarButton5.Click
        If VarButton5.Text = "Used" Then
            VarButton5.Text = "Not Used"
        Else
            VarButton5.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Buttons 6 to 12 repeat the same Used/Not Used flip for their own variables.
    ''' </summary>
    Private Sub VarButton6_Click(sender As Object, e As EventArgs) Handles VarButton6.Click
        If VarButton6.Text = "Used" Then
            VarButton6.Text = "Not Used"
        Else
            VarButton6.Text = "Used"
        End If
    End Sub

    Private Sub VarButton7_Click(sender As Object, e As EventArgs) Handles VarButton7.Click
        If VarButton7.Text = "Used" Then
            VarButton7.Text = "Not Used"
        Else
            VarButton7.Text = "Used"
        End If
    End Sub

    Private Sub VarButton8_Click(sender As Object, e As EventArgs) Handles VarButton8.Click
        If VarButton8.Text = "Used" Then
            VarButton8.Text = "Not Used"
        Else
            VarButton8.Text = "Used"
        End If
    End Sub

    Private Sub VarButton9_Click(sender As Object, e As EventArgs) Handles VarButton9.Click
        If VarButton9.Text = "Used" Then
            VarButton9.Text = "Not Used"
        Else
            VarButton9.Text = "Used"
        End If
    End Sub

    Private Sub VarButton10_Click(sender As Object, e As EventArgs) Handles VarButton10.Click
        If VarButton10.Text = "Used" Then
            VarButton10.Text = "Not Used"
        Else
            VarButton10.Text = "Used"
        End If
    End Sub

    Private Sub VarButton11_Click(sender As Object, e As EventArgs) Handles VarButton11.Click
        If VarButton11.Text = "Used" Then
            VarButton11.Text = "Not Used"
        Else
            VarButton11.Text = "Used"
        End If
    End Sub

    Private Sub VarButton12_Click(sender As Object, e As EventArgs) Handles VarButton12.Click
        If VarButton12.Text = "Used" Then
            VarButton12.Text = "Not Used"
        Else
            VarButton12.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Presets the loop buttons, loop captions, slot input captions and event captions for the
    ''' chosen chamber type. Each case writes only some of the controls, so captions the case does
    ''' not touch keep their previous values. A SelectedIndex of -1 or above 5 matches no case, but
    ''' CheckPV1PV2 still runs.
    ''' </summary>
    Private Sub ChamberLstBx_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles ChamberLstBx.SelectedIndexChanged
        Select Case ChamberLstBx.SelectedIndex
            ' Generic captions. The loop 2 cascade check runs after loop 1's and overwrites its
            ' captions 2 to 4. With both loops in cascade, for example, the result is "PV 1 Outer
            ' LP", "PV 2 Outer LP", "PV 1" and "PV 2".
            Case 0
                LPBtn1.Text = "YES"
                LPBtn2.Text = "NO"
                LPBtn3.Text = "NO"
                LPBtn4.Text = "NO"
                If LoopLbl1.Text.Contains("Cascade") Then
                    CntrlTxBx1.Text = "PV 1 Outer LP"
                    InnerTxBx1.Text = "PV 1 Inner LP"
                    CntrlTxBx2.Text = "PV 1"
                    CntrlTxBx3.Text = "PV 2"
                    CntrlTxBx4.Text = "PV 3"
                Else
                    CntrlTxBx1.Text = "PV 1"
                    CntrlTxBx2.Text = "PV 2"
                    CntrlTxBx3.Text = "PV 3"
                    CntrlTxBx4.Text = "PV 4"
                End If
                If LoopLbl2.Text.Contains("Cascade") Then
                    CntrlTxBx2.Text = "PV 2 Outer LP"
                    InnerTxBx2.Text = "PV 2 Inner LP"
                    CntrlTxBx3.Text = "PV 1"
                    CntrlTxBx4.Text = "PV 2"
                End If
                EventText1.Text = "Event 1" & vbCrLf & "Output"
                EventText2.Text = "Event 2" & vbCrLf & "Output"
                EventText3.Text = "Event 3" & vbCrLf & "Output"
                EventText4.Text = "Event 4" & vbCrLf & "Output"
                EventText5.Text = "Event 5" & vbCrLf & "Output"
                EventText6.Text = "Event 6" & vbCrLf & "Output"
                SlotTxBx11.Text = "Slot 1 Input 1"
                SlotTxBx21.Text = "Slot 2 Input 1"
                SlotTxBx31.Text = "Slot 3 Input 1"
                SlotTxBx41.Text = "Slot 4 Input 1"
                SlotTxBx51.Text = "Slot 5 Input 1"
            Case 1  'Vaporizer, with or without Humidity
                ' In cascade, the outer loop controls Product Temp read on slot 5, and the inner
                ' loop controls Air Temp read on slot 1. In this branch all six outputs are set to
                ' "Used" and four event captions are renamed.
                If LoopLbl1.Text.Contains("Cascade") Then
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx51.Text = "Product Temp"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    CntrlTxBx1.Text = "Product Temp"
                    InnerTxBx1.Text = "Air Temp"
                    EventText2.Text = "BOOST COOL"
                    EventText3.Text = "AMB LOCK ON"
                    EventText5.Text = "DRY AIR PURGE"
                    EventText6.Text = "GN2 PURGE"
                    OutButton1.Text = "Used"
                    OutButton2.Text = "Used"
                    OutButton3.Text = "Used"
                    OutButton4.Text = "Used"
                    OutButton5.Text = "Used"
                    OutButton6.Text = "Used"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                Else
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    CntrlTxBx1.Text = "Air Temp"
                    InnerTxBx1.Text = "PV 1 Inner LP"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                    EventText1.Text = "BOOST COOL"
                    EventText2.Text = "GAS PURGE"
                    EventText3.Text = "BOOST HEAT"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                End If
                ' Slot 2 is always made visible here. If its checkbox is ticked, loop 2 becomes
                ' Humidity, and EventText1 is overwritten with "RH ENABLE", replacing the "BOOST
                ' COOL" set in the non-cascade branch.
                SlotTxBx21.Visible = True
                If SlotCkBx21.Checked = True Then
                    If LoopLbl1.Text.Contains("Cascade") Then
                        CntrlTxBx2.Text = "Humidity"
                        LPBtn2.Text = "YES"
                        CntrlUnitLbl2.Text = " % RH"
                    Else
                        CntrlTxBx2.Text = "Humidity"
                        LPBtn2.Text = "YES"
                        CntrlUnitLbl2.Text = " % RH"
                    End If
                    SlotTxBx21.Text = "Humidity"
                    EventText1.Text = "RH ENABLE"
                    EventText4.Text = "DEHUMID AIR"
                End If
            Case 2
                ' Uses the same temperature layout as case 1, but without event captions or output
                ' buttons.
                If LoopLbl1.Text.Contains("Cascade") Then
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx51.Text = "Product Temp"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    CntrlTxBx1.Text = "Product Temp"
                    InnerTxBx1.Text = "Air Temp"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                Else
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    CntrlTxBx1.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                End If
                ' Slot 4 becomes "Trace Oxygen" only when its caption box is visible. Otherwise it
                ' keeps the "Slot 4 Input 1" set just above.
                If SlotTxBx41.Visible = True Then
                    SlotTxBx41.Text = "Trace Oxygen"
                End If
            Case 3
                ' Every loop starts at NO, and each is switched on only if its SP label reports a
                ' connection. With SP labels 1 and 3 connected, for example, loops 1 and 3 read
                ' YES and loops 2 and 4 stay NO.
                LPBtn1.Text = "NO"
                LPBtn2.Text = "NO"
                LPBtn3.Text = "NO"
                LPBtn4.Text = "NO"
                If SPLbl1.Text.Contains("is connected") Then
                    LPBtn1.Text = "YES"
                    CntrlTxBx1.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    LP1CkBx.Checked = True
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                End If
                ' A connected loop 2 also writes "Air Temp" to slot 1, not slot 2, so loops 1 and
                ' 2 share the slot 1 caption.
                If SPLbl2.Text.Contains("is connected") Then
                    LPBtn2.Text = "YES"
                    CntrlTxBx2.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    LP2CkBx.Checked = True
                    CntrlUnitLbl2.Text = PV2UnitsTxBx.Text
                End If
                If SPLbl3.Text.Contains("is connected") Then 'It's a Humidity loop!
                    LPBtn3.Text = "YES"

                    CntrlTxBx3.Text = "Humidity"
                    SlotTxBx21.Text = "Humidity"
                    LP3CkBx.Checked = True
                    CntrlUnitLbl3.Text = " %RH"

                End If
                ' Loop 1's unit label is refreshed from PV1UnitsTxBx whether or not loop 1 is
                ' connected.
                CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                ' A visible slot 2 forces the "Humidity" caption even when loop 3 is not
                ' connected, and resets slots 3 to 5 to their generic captions.
                If SlotTxBx21.Visible = True Then
                    SlotTxBx21.Text = "Humidity"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                End If
            Case 4    'Single Loop with Humidity
                LPBtn1.Text = "YES"
                LPBtn2.Text = "NO"
                LPBtn3.Text = "NO"
                LPBtn4.Text = "NO"
                CntrlTxBx1.Text = "Air Temp"
                SlotTxBx11.Text = "Air Temp"
                SlotTxBx21.Text = "Slot 2 Input 1"
                SlotTxBx31.Text = "Slot 3 Input 1"
                SlotTxBx41.Text = "Slot 4 Input 1"
                SlotTxBx51.Text = "Slot 5 Input 1"
                'Input 4 needs to change to "Humidity", never will be something else.
                If SlotTxBx41.Visible = True Then
                    SlotTxBx41.Text = "Humidity"
                    LPBtn2.Text = "YES"
                    CntrlTxBx2.Text = "Humidity"
                    CntrlUnitLbl2.Text = " %RH"
                End If
            Case 5
                ' In cascade, Product Temp is read on slot 3 here, whereas cases 1 and 2 read it
                ' on slot 5.
                If LoopLbl1.Text.Contains("Cascade") Then
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx31.Text = "Product Temp"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                    CntrlTxBx1.Text = "Product Temp"
                    InnerTxBx1.Text = "Air Temp"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                Else
                    LPBtn1.Text = "YES"
                    LPBtn2.Text = "NO"
                    LPBtn3.Text = "NO"
                    LPBtn4.Text = "NO"
                    CntrlTxBx1.Text = "Air Temp"
                    SlotTxBx11.Text = "Air Temp"
                    SlotTxBx31.Text = "Slot 3 Input 1"
                    SlotTxBx21.Text = "Slot 2 Input 1"
                    SlotTxBx41.Text = "Slot 4 Input 1"
                    SlotTxBx51.Text = "Slot 5 Input 1"
                    CntrlUnitLbl1.Text = PV1UnitsTxBx.Text
                End If
                ' A visible slot 2 adds a Humidity loop on loop 2, applied after either
                ' temperature layout.
                If SlotTxBx21.Visible = True Then
                    CntrlTxBx2.Text = "Humidity"
                    SlotTxBx21.Text = "Humidity"
                    LPBtn2.Text = "YES"
                    CntrlUnitLbl2.Text = " %RH"
                End If
        End Select
        ' Runs after every selection change, so the captions set above are already in place when
        ' it reads them.
        CheckPV1PV2()
    End Sub

    ''' <summary>
    ''' Toggles loop 1 between YES and NO. Turning it off clears whichever PV name and title its SP
    ''' label reports, and turning it back on does not restore them.
    ''' </summary>
    Private Sub LPBtn1_Click(sender As Object, e As EventArgs) Handles LPBtn1.Click
        If LPBtn1.Text = "YES" Then
            LPBtn1.Text = "NO"
        Else
            LPBtn1.Text = "YES"
        End If
        If LPBtn1.Text = "NO" Then
            ' The match needs the exact two-line text with a CR LF break. For example, "is
            ' connected" followed by vbCrLf and "to SP2" clears PV2 and leaves PV1 alone. The two
            ' checks are independent, so one label could clear both.
            If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl1.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as LPBtn1_Click, but reads SPLbl2 to decide which PV name and title to clear.
    ''' </summary>
    Private Sub LPBtn2_Click(sender As Object, e As EventArgs) Handles LPBtn2.Click
        If LPBtn2.Text = "YES" Then
            LPBtn2.Text = "NO"
        Else
            LPBtn2.Text = "YES"
        End If
        If LPBtn2.Text = "NO" Then
            If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl2.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as LPBtn1_Click, but reads SPLbl3.
    ''' </summary>
    Private Sub LPBtn3_Click(sender As Object, e As EventArgs) Handles LPBtn3.Click
        If LPBtn3.Text = "YES" Then
            LPBtn3.Text = "NO"
        Else
            LPBtn3.Text = "YES"
        End If
        If LPBtn3.Text = "NO" Then
            If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl3.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as LPBtn1_Click, but reads SPLbl4.
    ''' </summary>
    Private Sub LPBtn4_Click(sender As Object, e As EventArgs) Handles LPBtn4.Click
        If LPBtn4.Text = "YES" Then
            LPBtn4.Text = "NO"
        Else
            LPBtn4.Text = "YES"
        End If
        If LPBtn4.Text = "NO" Then
            If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP1") Then
                SetupInfoTemp.PV1Name = ""
                ControlMain.PV1Title = ""
            End If
            If SPLbl4.Text.Contains("is connected" & vbCrLf & "to SP2") Then
                SetupInfoTemp.PV2Name = ""
                ControlMain.PV2Title = ""
            End If
        End If
    End Sub


    ''' <summary>
    ''' Mirrors the checkbox into SetupInfoTemp. CheckedChanged also fires when code changes
    ''' Checked, so programmatic changes are saved as well.
    ''' </summary>
    Private Sub SlotCkBx11_CheckedChanged(sender As Object, e As EventArgs) Handles SlotCkBx11.CheckedChanged
        If SlotCkBx11.Checked Then
            SetupInfoTemp.SlotCkBx11 = True
        Else
            SetupInfoTemp.SlotCkBx11 = False
        End If
    End Sub

    ''' <summary>
    ''' Same mirroring for slot 1 input 2.
    ''' </summary>
    Private Sub SlotCkBx12_CheckedChanged(sender As Object, e As EventArgs) Handles SlotCkBx12.CheckedChanged
        If SlotCkBx12.Checked Then
            SetupInfoTemp.SlotCkBx12 = True
        Else
            SetupInfoTemp.SlotCkBx12 = False
        End If
    End Sub

    ''' <summary>
    ''' Same mirroring for slot 1 input 3.
    ''' </summary>
    Private Sub SlotCkBx13_CheckedChanged(sender As Object, e As EventArgs) Handles SlotCkBx13.CheckedChanged
        If SlotCkBx13.Checked Then
            SetupInfoTemp.SlotCkBx13 = True
        Else
            SetupInfoTemp.SlotCkBx13 = False
        End If
    End Sub

    ''' <summary>
    ''' Same mirroring for slot 1 input 4.
    ''' </summary>
    Private Sub SlotCkBx14_CheckedChanged(sender As Object, e As EventArgs) Handles SlotCkBx14.CheckedChanged
        If SlotCkBx14.Checked Then
            SetupInfoTemp.SlotCkBx14 = True
        Else
            SetupInfoTemp.SlotCkBx14 = False
        End If
    End Sub
End Class
