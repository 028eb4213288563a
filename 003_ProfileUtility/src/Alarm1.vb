''' <summary>
''' Lets the user edit the low and high setpoints of up to four controller alarms and send alarm
''' resets, over Modbus, through the form's own ComPort object. Load scales the layout and chooses
''' which of the four alarm group boxes to show from flags in SetupInfoTemp. Each setpoint and reset
''' handler first calls SelectForm.Used with the form's fields. It then reads a number from the
''' Keyboard1 dialog, or re-authenticates through Login1, writes registers and waits in a bounded
''' busy loop. A setpoint handler also reads the value back into its label, and every handler
''' records an audit entry. ControlMain.CommError is shared by all these waits, and F4ChannelNumber
''' (0, 1 to 3, or anything else) selects the register layout.
''' </summary>
Public Class Alarm1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This Modbus object belongs to this form instance. Every request in the handlers below uses
    ''' slot 0 of it: a request is described, its data set with set_Float or set_Register, sent with
    ''' UpdateOnce(0), polled with IsBusy(0) and checked with GetResult(0).
    ''' </summary>
    Dim ComPort As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
    ''' <summary>
    ''' Nothing in this class assigns ControlMain. Its CommError flag and its F4AlarmDivisor1 and
    ''' F4AlarmDivisor2 values are only read or set after SelectForm.Used has been called with this
    ''' field.
    ''' </summary>
    Dim ControlMain As Main1

    ''' <summary>
    ''' Holds the alarm flags, names, network address, F4ChannelNumber and RuiOffset that every
    ''' handler reads. This class never assigns it directly; it is only passed to SelectForm.Used
    ''' before use.
    ''' </summary>
    Dim SetupInfoTemp As SetupInfo
    Public Control As Control1
    Dim Alarm11 As Alarm1
    Dim Alarm22 As Alarm2
    Dim Limit As Limit
    Dim SetupGraph As SetupGraph
    Dim Tune As Tune
    Dim DataLogSetup As DataLogSetup
    Dim SoftAlarms As SoftAlarms
    Dim ProfileEditor As ProfileEditor
    Dim ViewData As ViewData
    Dim Profile1 As Profile1
    Dim F4SetupEdit As F4SetupEdit
    Dim SetupEdit As SetupEdit
    Dim FileName As String = ""
    Dim PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    ''' <summary>
    ''' Label text captured before an edit. It is passed to AddAudit.Controller as the old value,
    ''' next to the label text after the readback.
    ''' </summary>
    Dim TempValue As String = ""
    Dim Variables As Variables
    Dim PidSets As PidSets
    Dim Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Resize helper used only by Load; FindAllControls is called on a container before each resize
    ''' call on that container.
    ''' </summary>
    Dim rs As New Resize

    ''' <summary>
    ''' Closes the form without sending anything to the controller.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Close()
    End Sub

    ''' <summary>
    ''' Sets the form size and the alarm group visibility once, when the form loads. The empty Catch
    ''' at the end swallows any exception, so a failure at any step silently skips every step after
    ''' it, for example the group names.
    ''' </summary>
    Private Sub Alarm1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim SF As New Size
            Dim SF2 As New Size
            Dim a As System.Version = System.Environment.OSVersion.Version

            ' On Windows 6.1, or when DisplayScale is set, the designer layout is kept as it is
            ' and only the resize branch is skipped; the visibility logic below still runs.
            If (a.Major = 6 And a.Minor = 1) Or MainStartup.Menus.DisplayScale = True Then  'This does resizing of all of the forms since the screens are different resolutions in different plants
            Else
                ' The form's controls are collected first, so ResizeAllControls has the set it
                ' scales from the current width and height to SF2.
                rs.FindAllControls(Me)
                SF = Me.Size
                ' Target size is the current size times the global scale factors. An 800 by 600
                ' form with widthScale 1.25 and heightScale 1.5 becomes 1000 by 900; CInt rounds
                ' any fractional result.
                SF2 = New Size(CInt(SF.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
                rs.ResizeAllControls(Me, Me.Width, Me.Height, SF2)

                ' Each alarm group box gets its own collect and resize pass with the same fixed
                ' arguments, so the controls inside the four groups are scaled group by group.
                rs.FindAllControls(Me.AlarmGrpBx1)
                rs.ResizeAllGroupBoxControls(Me.AlarmGrpBx1, 268, 280)
                rs.FindAllControls(Me.AlarmGrpBx2)
                rs.ResizeAllGroupBoxControls(Me.AlarmGrpBx2, 268, 280)
                rs.FindAllControls(Me.AlarmGrpBx3)
                rs.ResizeAllGroupBoxControls(Me.AlarmGrpBx3, 268, 280)
                rs.FindAllControls(Me.AlarmGrpBx4)
                rs.ResizeAllGroupBoxControls(Me.AlarmGrpBx4, 268, 280)

                ' The form itself takes the new size only after all child controls have been
                ' scaled.
                Me.Size = SF2
            End If

            ' Called before any SetupInfoTemp flag is read. The rest of Load depends on the state
            ' in place after this call.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
            ' All four groups start hidden, so a group shows only if a later rule below turns it
            ' on.
            AlarmGrpBx1.Visible = False
            AlarmGrpBx2.Visible = False
            AlarmGrpBx3.Visible = False
            AlarmGrpBx4.Visible = False

            ' Alarm groups 1 to 4 follow the AlarmUsed1 to AlarmUsed4 flags.
            If SetupInfoTemp.AlarmUsed1 = True Then AlarmGrpBx1.Visible = True
            If SetupInfoTemp.AlarmUsed2 = True Then AlarmGrpBx2.Visible = True
            If SetupInfoTemp.AlarmUsed3 = True Then AlarmGrpBx3.Visible = True
            If SetupInfoTemp.AlarmUsed4 = True Then AlarmGrpBx4.Visible = True

            ' For F4ChannelNumber 1, 2 or 3, groups 3 and 4 are hidden even if their flags are
            ' set. Their handlers have no short-register branch, so for that layout they would
            ' write to the float addresses.
            If SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then  'This is old so that old form shows 
                AlarmGrpBx3.Visible = False
                AlarmGrpBx4.Visible = False
            End If

            ' These checks run after the channel rule and can only show groups 1 and 2. With
            ' AlarmUsed1 False but AlarmButton1 "Used", group 1 still appears. The match is exact
            ' and case-sensitive.
            If SetupInfoTemp.AlarmButton1 = "Used" Then AlarmGrpBx1.Visible = True
            If SetupInfoTemp.AlarmButton2 = "Used" Then AlarmGrpBx2.Visible = True
            ' Each group carries its alarm's name (an F4T's are read at start by AlarmNames.ReadAll).
            For n As Integer = 1 To 4
                ' Reads the properties AlarmText1 to AlarmText4 by name through late binding and
                ' copies each value that is not Nothing onto the group box of the same number.
                ' Controls.Find searches nested containers, and (0) takes the first match. A
                ' missing property or group raises an exception, which the empty Catch ends
                ' silently.
                If CallByName(SetupInfoTemp, "AlarmText" & n, CallType.Get) IsNot Nothing Then Controls.Find("AlarmGrpBx" & n, True)(0).Text = CallByName(SetupInfoTemp, "AlarmText" & n, CallType.Get)
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Writes the low setpoint of alarm 1, reads it back and audits it. F4ChannelNumber 0 uses a
    ''' float pair at 1336, 1 to 3 uses the scaled short register at 302, and any other value,
    ''' including negatives and 4 or more, uses a float pair at 1882.
    ''' </summary>
    Private Sub LowAlarm1_Click(sender As Object, e As EventArgs) Handles LowAlarm1.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Called again on every click, so this handler works from the state in place at click time
        ' rather than the state at load.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        ' Clearing the display first stops the previous entry from being reused when the user
        ' closes the dialog without typing.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        ' The label is read after the dialog closes and before any write, so the audit's old value
        ' is what was shown before this change.
        TempValue = LowAlarmLabel1.Text
        ' Single.TryParse uses the current culture. Text like "abc" or an out-of-range number
        ' returns False, and AdjustValue is then not used.
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        ' Only an empty or unparsable entry leaves before anything is sent to the controller.
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        ' A 32-bit float occupies two consecutive 16-bit registers, which is why this request
        ' covers 2 registers starting at 1336.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1336, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ' UpdateOnce(0) sends the request described above once. The wait that follows polls
            ' IsBusy(0) until the reply or the iteration limit.
            ComPort.UpdateOnce(0)
            ' The loop counts iterations, not time. With TimeoutCount 5000 and the port still
            ' busy, the counter reaches 5000, the message shows once and CommError becomes True.
            ' The loop also stops at once if another wait has already set CommError.
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                ' Each wait in this class has its own numeric prefix in its message, so a reported
                ' message identifies the handler and step that timed out.
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("139-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears CommError after a wait that did not time out. A wait that starts with
            ' CommError already True skips its loop with the counter at 0 and clears the flag
            ' here, as long as TimeoutCount is above 0.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' The readback runs only when the write returned result 0. On any other result the
            ' label keeps its old text, and the audit below then logs identical old and new
            ' values.
            If (ComPort.GetResult(0) = 0) Then
                ' Reads the same two registers back, so the label shows what the controller now
                ' holds rather than the value typed.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1336, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("140-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' Shows one decimal: a readback of 12.34 is shown as "12.3".
                LowAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If

        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            ' For channels 1 to 3 the setpoint is one 16-bit register holding a scaled integer
            ' instead of a float pair.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 302, MainStartup.UpdateRate0)
            ' The short register holds the value times F4AlarmDivisor1, rounded to a whole number.
            ' If the divisor is 10, 12.34 is sent as 123 and reads back as 12.3. A rounded product
            ' outside -32768 to 32767, for example 4000 with a divisor of 10, is not sent.
            If Not (Math.Round(AdjustValue * ControlMain.F4AlarmDivisor1) >= Short.MinValue And Math.Round(AdjustValue * ControlMain.F4AlarmDivisor1) <= Short.MaxValue) Then
                Keyboard1.Dispose()
                Exit Sub
            End If
            ' Math.Round in the check above and CShort here both round halves to even, so any
            ' product that passes the check converts without overflow. With a divisor of 10, 12.25
            ' gives 122.5 and is sent as 122.
            ComPort.set_Register(0, 0, CShort(AdjustValue * ControlMain.F4AlarmDivisor1))
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("141-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ' Reads back only the one register at 302, matching the single register written.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 302, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("142-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' The raw register is divided by the same divisor used when writing: 122 with a
                ' divisor of 10 is shown as "12.2".
                LowAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / ControlMain.F4AlarmDivisor1)
            End If

        Else
            ' Float layout for any F4ChannelNumber other than 0 to 3. The low setpoint of alarm 1
            ' is at 1882 here, with no RuiOffset added.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1882, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("143-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1882, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("144-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                Dim ReadValue As Double = ComPort.get_Float(0, 0)
                LowAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        End If
        ' Runs whenever the input passed the entry checks, even if the write or readback failed.
        ' In that case the new value logged is the label's unchanged text, and the alarm's name
        ' comes from AlarmText1.
        AddAudit.Controller(ControlMain, TempValue, LowAlarmLabel1.Text, "Change Low Alarm Setpoint " & SetupInfoTemp.AlarmText1, SetupInfoTemp, DataLogSettingsTemp)
        ' Keyboard1 is disposed on every path out of this handler once the dialog has been shown:
        ' an invalid entry, a value out of range, and the normal end.
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Same flow as the alarm 1 low setpoint, with the float pair at 1436 for channel 0, the short
    ''' register 321 scaled by F4AlarmDivisor2 for channels 1 to 3, and the float pair at 1942
    ''' otherwise.
    ''' </summary>
    Private Sub LowAlarm2_Click(sender As Object, e As EventArgs) Handles LowAlarm2.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Refreshes the shared state before SetupInfoTemp and ControlMain are read below.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        ' Old value for the audit entry, taken before anything is written.
        TempValue = LowAlarmLabel2.Text
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        ' Channel 0 layout: alarm 2's low pair sits 100 registers above alarm 1's (1436 against
        ' 1336).
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1436, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("145-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears CommError when this write's wait ended before the limit.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' Only a zero result from the write leads to the readback and the label update.
            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1436, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("146-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                LowAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then   'IF SETUP VALUES ARE SHORT (NOT FLOAT) THEN USES THIS
            ' Alarm 2 uses its own divisor, F4AlarmDivisor2, for both the range check and the
            ' write.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 321, MainStartup.UpdateRate0)
            ' With F4AlarmDivisor2 at 100, an entry of 400 rounds to 40000, which is outside
            ' -32768 to 32767, so the handler leaves before UpdateOnce.
            If Not (Math.Round(AdjustValue * ControlMain.F4AlarmDivisor2) >= Short.MinValue And Math.Round(AdjustValue * ControlMain.F4AlarmDivisor2) <= Short.MaxValue) Then
                Keyboard1.Dispose()
                Exit Sub
            End If
            ' CShort rounds halves to even here as well, for example 50.5 to 50.
            ComPort.set_Register(0, 0, CShort(AdjustValue * ControlMain.F4AlarmDivisor2))
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("147-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 321, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("148-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' Converts the scaled integer back with the same divisor; 1234 with a divisor of
                ' 100 is shown as "12.3".
                LowAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / ControlMain.F4AlarmDivisor2)
            End If

        Else
            ' Float layout for F4ChannelNumber outside 0 to 3, with no RuiOffset added.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1942, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("149-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1942, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("150-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                LowAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        End If
        ' Audits the change under AlarmText2, with the label text from before and after.
        AddAudit.Controller(ControlMain, TempValue, LowAlarmLabel2.Text, "Change Low Alarm Setpoint " & SetupInfoTemp.AlarmText2, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 3. It uses the float pair at 1536 for F4ChannelNumber 0 or at 2002
    ''' otherwise. There is no short-register branch, and Load hides this group for that layout.
    ''' </summary>
    Private Sub LowAlarm3_Click(sender As Object, e As EventArgs) Handles LowAlarm3.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Refreshes the shared state first, as every setpoint handler does.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        TempValue = LowAlarmLabel3.Text
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If
        ' Only two layouts exist here: channel 0 uses 1536, and any other value, including 1 to 3,
        ' uses 2002.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1536, 2, MainStartup.UpdateRate0)
        Else
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 2002, 2, 2002)
        End If

        ' Writes the typed value as a float into the two-register request chosen above.
        ComPort.set_Float(0, 0, AdjustValue)
        ComPort.UpdateOnce(0)
        Dim TimeoutCtr As Integer = 0
        While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
            TimeoutCtr = TimeoutCtr + 1
            If TimeoutCtr = MainStartup.TimeoutCount Then
                MessageBox.Show("151-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                ControlMain.CommError = True
            End If
        End While
        ' Clears the shared flag when the write finished before the limit.
        If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

        ' The readback uses the same address choice as the write, so the label reflects the
        ' register just written.
        If (ComPort.GetResult(0) = 0) Then
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1536, 2, MainStartup.UpdateRate0)
            Else
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2002, 2, 2002)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr1 As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr1 = TimeoutCtr1 + 1
                If TimeoutCtr1 = MainStartup.TimeoutCount Then
                    MessageBox.Show("152-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' One decimal is shown, as for the other alarms.
            LowAlarmLabel3.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
        End If
        ' Logged under AlarmText3, even when the label was not updated because the write result
        ' was not 0.
        AddAudit.Controller(ControlMain, TempValue, LowAlarmLabel3.Text, "Change Low Alarm Setpoint " & SetupInfoTemp.AlarmText3, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 4. It uses the float pair at 1636 for F4ChannelNumber 0 or at 2062
    ''' otherwise, with no short-register branch, as for alarm 3.
    ''' </summary>
    Private Sub LowAlarm4_Click(sender As Object, e As EventArgs) Handles LowAlarm4.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Refreshes the shared state before the entry dialog.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        TempValue = LowAlarmLabel4.Text
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If
        ' Channel 0 uses 1636; any other value uses 2062.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1636, 2, MainStartup.UpdateRate0)
        Else
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 2062, 2, 2002)
        End If
        ' The float is placed in the two-register request just chosen.
        ComPort.set_Float(0, 0, AdjustValue)
        ComPort.UpdateOnce(0)
        Dim TimeoutCtr As Integer = 0
        While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
            TimeoutCtr = TimeoutCtr + 1
            If TimeoutCtr = MainStartup.TimeoutCount Then
                MessageBox.Show("153-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                ControlMain.CommError = True
            End If
        End While
        ' Clears CommError when this wait did not reach TimeoutCount.
        If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

        ' The readback follows the same channel test as the write.
        If (ComPort.GetResult(0) = 0) Then
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1636, 2, MainStartup.UpdateRate0)
            Else
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2062, 2, 2002)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr1 As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr1 = TimeoutCtr1 + 1
                If TimeoutCtr1 = MainStartup.TimeoutCount Then
                    MessageBox.Show("154-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' The label shows the float that was read back.
            LowAlarmLabel4.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
        End If
        ' Audit entry under AlarmText4 with the old and new label text.
        AddAudit.Controller(ControlMain, TempValue, LowAlarmLabel4.Text, "Change Low Alarm Setpoint " & SetupInfoTemp.AlarmText4, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 1. Channel 0 uses the float pair at 1334, two registers below the low
    ''' pair. Channels 1 to 3 use the short register 303 with F4AlarmDivisor1, and other values use
    ''' the float pair at 1880 plus RuiOffset.
    ''' </summary>
    Private Sub HighAlarm1_Click(sender As Object, e As EventArgs) Handles HighAlarm1.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        ' The entry is copied to a local string and parsed from it. The empty check below still
        ' reads the dialog's display directly.
        Dim JunkString As String = Keyboard1.Display1.Text
        TempValue = HighAlarmLabel1.Text
        ErrorFlag = Single.TryParse(JunkString, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' Float pair for alarm 1's high setpoint in the channel 0 layout.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1334, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("154-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears CommError when the write finished before the limit.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' The readback and the label update only follow a zero write result.
            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1334, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("155-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                HighAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then

            ' Short register next to the low setpoint's 302, and it shares the same divisor.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 303, MainStartup.UpdateRate0)
            ' Same range rule as the low setpoint: the rounded product must fit a 16-bit signed
            ' value, or nothing more is done.
            If Not (Math.Round(AdjustValue * ControlMain.F4AlarmDivisor1) >= Short.MinValue And Math.Round(AdjustValue * ControlMain.F4AlarmDivisor1) <= Short.MaxValue) Then
                Keyboard1.Dispose()
                Exit Sub
            End If
            ' Sent as a scaled integer, with halves rounded to even.
            ComPort.set_Register(0, 0, CShort(AdjustValue * ControlMain.F4AlarmDivisor1))
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("156-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 303, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("157-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' The readback is divided by F4AlarmDivisor1, as in the write.
                HighAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / ControlMain.F4AlarmDivisor1)
            End If
        Else
            ' Here the address shifts with RuiOffset: an offset of 100 gives the pair at 1980 and
            ' 1981, and an offset of 0 gives 1880.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1880 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("158-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ' Reads back from the same shifted address.
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1880 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("159-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                HighAlarmLabel1.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        End If
        ' Logs the high setpoint change under AlarmText1.
        AddAudit.Controller(ControlMain, TempValue, HighAlarmLabel1.Text, "Change High Alarm Setpoint " & SetupInfoTemp.AlarmText1, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()

    End Sub

    ''' <summary>
    ''' High setpoint of alarm 2: the float pair at 1434 for channel 0, the short register 322 with
    ''' F4AlarmDivisor2 for channels 1 to 3, and otherwise the float pair at 1940 plus RuiOffset.
    ''' </summary>
    Private Sub HighAlarm2_Click(sender As Object, e As EventArgs) Handles HighAlarm2.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        ' In this handler the old label text is captured before the dialog opens instead of after
        ' it closes.
        TempValue = HighAlarmLabel2.Text
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ' Channel 0 float pair for alarm 2's high setpoint.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1434, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("160-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' Only a zero result from the write leads to the readback.
            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1434, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("161-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                HighAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
            ' Single 16-bit register for channels 1 to 3, scaled by alarm 2's divisor.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 322, MainStartup.UpdateRate0)
            ' Leaves with no request sent if the rounded, scaled entry falls outside the Short
            ' range.
            If Not (Math.Round(AdjustValue * ControlMain.F4AlarmDivisor2) >= Short.MinValue And Math.Round(AdjustValue * ControlMain.F4AlarmDivisor2) <= Short.MaxValue) Then
                Keyboard1.Dispose()
                Exit Sub
            End If
            ComPort.set_Register(0, 0, CShort(AdjustValue * ControlMain.F4AlarmDivisor2))
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("162-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 322, 1, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("167-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                ' Undoes the scaling for display, with one decimal.
                HighAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Register(0, 0) / ControlMain.F4AlarmDivisor2)
            End If
        Else
            ' Float pair shifted by RuiOffset for F4ChannelNumber outside 0 to 3.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1940 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, AdjustValue)
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("168-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

            If (ComPort.GetResult(0) = 0) Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1940 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
                ComPort.UpdateOnce(0)
                Dim TimeoutCtr1 As Integer = 0
                While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                    TimeoutCtr1 = TimeoutCtr1 + 1
                    If TimeoutCtr1 = MainStartup.TimeoutCount Then
                        MessageBox.Show("169-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

                HighAlarmLabel2.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
            End If
        End If
        ' Audits under AlarmText2, using the text captured before the dialog.
        AddAudit.Controller(ControlMain, TempValue, HighAlarmLabel2.Text, "Change High Alarm Setpoint " & SetupInfoTemp.AlarmText2, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 3. It uses the float pair at 1534 for F4ChannelNumber 0 or at 2000
    ''' plus RuiOffset otherwise.
    ''' </summary>
    Private Sub HighAlarm3_Click(sender As Object, e As EventArgs) Handles HighAlarm3.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Refreshes the shared state before the entry dialog.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        TempValue = HighAlarmLabel3.Text
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If
        ' Channel 0 uses 1534; any other value uses 2000 plus RuiOffset, so channels 1 to 3 also
        ' use this float pair.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1534, 2, MainStartup.UpdateRate0)
        Else
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 2000 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
        End If
        ComPort.set_Float(0, 0, AdjustValue)
        ComPort.UpdateOnce(0)
        Dim TimeoutCtr As Integer = 0
        While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
            TimeoutCtr = TimeoutCtr + 1
            If TimeoutCtr = MainStartup.TimeoutCount Then
                MessageBox.Show("170-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                ControlMain.CommError = True
            End If
        End While
        ' Clears CommError when the wait ended early.
        If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

        ' The readback repeats the channel choice, so the write and the read use the same register
        ' pair.
        If (ComPort.GetResult(0) = 0) Then
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1534, 2, MainStartup.UpdateRate0)
            Else
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2000 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr1 As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr1 = TimeoutCtr1 + 1
                If TimeoutCtr1 = MainStartup.TimeoutCount Then
                    MessageBox.Show("171-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

            HighAlarmLabel3.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
        End If
        ' Logged under AlarmText3 with the before and after label text.
        AddAudit.Controller(ControlMain, TempValue, HighAlarmLabel3.Text, "Change High Alarm Setpoint " & SetupInfoTemp.AlarmText3, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 4. It uses the float pair at 1634 for F4ChannelNumber 0 or at 2060
    ''' plus RuiOffset otherwise.
    ''' </summary>
    Private Sub HighAlarm4_Click(sender As Object, e As EventArgs) Handles HighAlarm4.Click
        Dim ErrorFlag As Boolean
        Dim AdjustValue As Single

        ' Refreshes the shared state before the entry dialog.
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()
        TempValue = HighAlarmLabel4.Text
        ErrorFlag = Single.TryParse(Keyboard1.Display1.Text, AdjustValue)
        If Keyboard1.Display1.Text = "" Or ErrorFlag = False Then
            Keyboard1.Dispose()
            Exit Sub
        End If

        ' Channel 0 uses 1634; any other value uses 2060 plus RuiOffset.
        If SetupInfoTemp.F4ChannelNumber = 0 Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 1634, 2, MainStartup.UpdateRate0)
        Else
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, 2060 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
        End If
        ComPort.set_Float(0, 0, AdjustValue)
        ComPort.UpdateOnce(0)
        Dim TimeoutCtr As Integer = 0
        While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
            TimeoutCtr = TimeoutCtr + 1
            If TimeoutCtr = MainStartup.TimeoutCount Then
                MessageBox.Show("172-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                ControlMain.CommError = True
            End If
        End While
        ' Clears the shared flag if the write did not time out.
        If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False

        ' Only a zero write result leads to the readback.
        If (ComPort.GetResult(0) = 0) Then
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 1634, 2, MainStartup.UpdateRate0)
            Else
                ComPort.ReadHoldingRegisters(0, SetupInfoTemp.NetworkAddr, 2060 + SetupInfoTemp.RuiOffset, 2, MainStartup.UpdateRate0)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr1 As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr1 < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr1 = TimeoutCtr1 + 1
                If TimeoutCtr1 = MainStartup.TimeoutCount Then
                    MessageBox.Show("173-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If TimeoutCtr1 < MainStartup.TimeoutCount Then ControlMain.CommError = False

            HighAlarmLabel4.Text = String.Format("{0:0.0}", ComPort.get_Float(0, 0))
        End If
        ' Audits the change to alarm 4's high setpoint.
        AddAudit.Controller(ControlMain, TempValue, HighAlarmLabel4.Text, "Change High Alarm Setpoint " & SetupInfoTemp.AlarmText4, SetupInfoTemp, DataLogSettingsTemp)
        Keyboard1.Dispose()
    End Sub

    ''' <summary>
    ''' Resets alarm 4 by writing one register. Channel 0 writes 129 to 1652; any other value writes
    ''' 1003 to 2084 plus RuiOffset. There is no short-register branch.
    ''' </summary>
    Private Sub ResetAlarm4_Click(sender As Object, e As EventArgs) Handles ResetAlarm4.Click

        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        ' The login dialog appears only when re-authentication is turned on in the menus.
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        ' And binds tighter than Or, so the reset goes ahead when the login returned OK with
        ' LoginFlag set, or whenever re-authentication is off, whatever Login1 last returned.
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            ' The audit entry is written before the register is sent, so it is recorded even if
            ' the write then times out.
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm " & SetupInfoTemp.AlarmText4, SetupInfoTemp, DataLogSettingsTemp)
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1652, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 129)
            Else
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 2084 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1003)
            End If
            ' No readback follows a reset; only the wait's timeout is reported.
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("174-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears CommError if the reset write finished before the limit.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' Login1 is disposed on both branches, whether or not the dialog was shown.
            Login1.Dispose()
        Else
            Login1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 1 with three layouts: 129 to 1352 for channel 0, 1 to the short register 312
    ''' for channels 1 to 3, and 1003 to 1904 plus RuiOffset otherwise.
    ''' </summary>
    Private Sub ResetAlarm1_Click(sender As Object, e As EventArgs) Handles ResetAlarm1.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        ' Asks for credentials again only if re-authentication is on.
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        ' Same gate as the other resets: a successful login, or re-authentication turned off.
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            ' Audited before the write, with "NA" as both the old and the new value.
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm " & SetupInfoTemp.AlarmText1, SetupInfoTemp, DataLogSettingsTemp)
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1352, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 129)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' The value 1 is written only in the channels 1 to 3 layout.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 312, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1)
            Else
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1904 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1003)
            End If
            ' Sends whichever single-register write was chosen above.
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("175-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears the shared flag when no timeout happened.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False
            Login1.Dispose()
        Else
            ' Disposed even when the login was refused.
            Login1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 2: 129 to 1452 for channel 0, 1 to 331 for channels 1 to 3, and 1003 to 1964
    ''' plus RuiOffset otherwise.
    ''' </summary>
    Private Sub ResetAlarm2_Click(sender As Object, e As EventArgs) Handles ResetAlarm2.Click

        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)

        ' Shows the login dialog only when re-authentication is on.
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()

        ' Precedence makes this (login OK And LoginFlag) Or re-authentication off.
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            ' The audit entry comes first, with "NA" values, using AlarmText2.
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm " & SetupInfoTemp.AlarmText2, SetupInfoTemp, DataLogSettingsTemp)
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1452, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 129)
            ElseIf SetupInfoTemp.F4ChannelNumber < 4 And SetupInfoTemp.F4ChannelNumber <> 0 Then
                ' Short-layout reset register for alarm 2, next to its setpoint registers 321 and
                ' 322.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 331, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1)
            Else
                ' Float-layout reset address, shifted by RuiOffset.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1964 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1003)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("176-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears CommError after a wait that ended before the limit.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False
            Login1.Dispose()
        Else
            Login1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 3: 129 to 1552 for channel 0, and 1003 to 2024 plus RuiOffset for any other
    ''' value, including 1 to 3.
    ''' </summary>
    Private Sub ResetAlarm3_Click(sender As Object, e As EventArgs) Handles ResetAlarm3.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Me, Alarm22, FileName, Me.Tune, Me.DataLogSetup, Me.Limit, Me.ViewData, Me.Profile1, Me.SetupEdit, Me.F4SetupEdit, Me.SoftAlarms, Me.ProfileEditor, Me.SetupGraph, Me.PMSetupEdit, DataLogSettingsTemp, Me.Variables, Me.Analog, Me.Database, ReportSettingsTemp, Me.Tolerance, Me.PidSets)
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        ' Same re-authentication gate as the other reset handlers.
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            ' The audit is logged under AlarmText3 before the write is sent.
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm " & SetupInfoTemp.AlarmText3, SetupInfoTemp, DataLogSettingsTemp)
            If SetupInfoTemp.F4ChannelNumber = 0 Then
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 1552, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 129)
            Else
                ' Any non-zero F4ChannelNumber uses this shifted address; there is no short
                ' branch.
                ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, 2024 + SetupInfoTemp.RuiOffset, MainStartup.UpdateRate0)
                ComPort.set_Register(0, 0, 1003)
            End If
            ComPort.UpdateOnce(0)
            Dim TimeoutCtr As Integer = 0
            While ComPort.IsBusy(0) = True And TimeoutCtr < MainStartup.TimeoutCount And ControlMain.CommError = False
                TimeoutCtr = TimeoutCtr + 1
                If TimeoutCtr = MainStartup.TimeoutCount Then
                    MessageBox.Show("177-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Clears the shared flag if the wait finished before TimeoutCount.
            If TimeoutCtr < MainStartup.TimeoutCount Then ControlMain.CommError = False
            Login1.Dispose()
        Else
            ' Login1 is disposed when the gate refuses the reset as well.
            Login1.Dispose()
        End If
    End Sub
End Class
