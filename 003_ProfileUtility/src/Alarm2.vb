''' <summary>
''' A Windows Forms dialog that shows alarms 5 to 8 of a controller reached over Modbus and lets the
''' user write each alarm's high and low setpoints or send a reset. On load it scales the form and
''' its four group boxes, hides groups whose alarm is not flagged as used in SetupInfoTemp, and
''' captions the rest from the AlarmText properties. Every button handler first calls
''' SelectForm.Used with the form's fields and then drives ComPort through one transaction on handle
''' 0: preset the register(s), fill the buffer, UpdateOnce, and poll IsBusy up to
''' MainStartup.TimeoutCount times while sharing the CommError flag on ControlMain. Setpoint edits
''' come from the Keyboard1 dialog and are audited after the send, while resets may require a fresh
''' login and are audited before the send. Register addresses step by 100 per alarm: the high
''' setpoint is at 1734 + 100·(n−5), the low setpoint is two above it, and the reset is eighteen
''' above it.
''' </summary>
Public Class Alarm2
    Inherits System.Windows.Forms.Form
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    ''' <summary>
    ''' Every transaction in this form uses handle 0 of this one control, and each handler presets
    ''' it again before filling it, so no handler depends on what an earlier one left configured.
    ''' </summary>
    Private ComPort As New AxMBAXPLib.AxMbaxp
    Private Limit As Limit
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private F4SetupEdit As F4SetupEdit
    Private SetupEdit As SetupEdit
    Private FileName As String = "" 'Set as blank so can test for length = 0
    Private PMSetupEdit As PMSetupEdit
    Private DataLogSettingsTemp As DataLogSettings
    ''' <summary>
    ''' Holds the label text read just before a setpoint write and is passed as the old value in the
    ''' audit entry; all eight setpoint handlers share it, and each click overwrites it even when
    ''' nothing is sent.
    ''' </summary>
    Private TempValue As String = ""
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Load uses this helper to record control sizes and then scale them, so each FindAllControls
    ''' call comes directly before the resize call that uses what it recorded.
    ''' </summary>
    Dim rs As New Resize

    ''' <summary>
    ''' Closing writes nothing, because each change was already sent when its own button was
    ''' clicked.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Everything runs inside the Try, so an exception stops the rest of Load silently. For
    ''' example, if reading SetupInfoTemp throws, the four groups stay hidden, since they are hidden
    ''' before any flag is read.
    ''' </summary>
    Private Sub Alarm2_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' And binds tighter than Or, so the test below reads (Major 6 And Minor 1) Or
            ' DisplayScale; when DisplayScale is True the form keeps its designer size on every
            ' OS.
            Dim OSVersion As System.Version = System.Environment.OSVersion.Version
            If OSVersion.Major = 6 And OSVersion.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then 'There is an error in the windows control resizing for windows 7 so 7 skips this
            Else
                Dim newSize As Size
                rs.FindAllControls(Me) 'Find and save all controls to original size of the form
                ' Width and height scale separately: a 600×400 form with widthScale 1.5 and
                ' heightScale 1.25 becomes 900×500. ResizeAllControls takes the old size from
                ' Me.Width and Me.Height, which still hold the designer values because Me.Size
                ' changes only at the end.
                newSize = New System.Drawing.Size(Me.Size.Width * MainStartup.widthScale, Me.Height * MainStartup.heightScale)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)
                ' After the form-wide pass, each group box is recorded and resized on its own, and
                ' the same fixed pair of arguments is passed for all four.
                rs.FindAllControls(GroupBox6)
                rs.ResizeAllGroupBoxControls(GroupBox6, 268, 280)
                rs.FindAllControls(GroupBox7)
                rs.ResizeAllGroupBoxControls(GroupBox7, 268, 280)
                rs.FindAllControls(GroupBox8)
                rs.ResizeAllGroupBoxControls(GroupBox8, 268, 280)
                rs.FindAllControls(GroupBox5)
                rs.ResizeAllGroupBoxControls(GroupBox5, 268, 280)
                ' Applied last so every earlier resize call saw the original dimensions.
                Me.Size = newSize
            End If
            ' Receives the title and all of the form's object fields; SetupInfoTemp is read
            ' straight after this call and is not assigned anywhere else in this class.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)

            ' All four groups are hidden first, so a group shows only when its AlarmUsed flag
            ' reads True; a False flag or a failed read leaves it hidden.
            GroupBox5.Visible = False
            GroupBox6.Visible = False
            GroupBox7.Visible = False
            GroupBox8.Visible = False

            If SetupInfoTemp.AlarmUsed5 = True Then
                GroupBox5.Visible = True
            End If
            If SetupInfoTemp.AlarmUsed6 = True Then
                GroupBox6.Visible = True
            End If
            If SetupInfoTemp.AlarmUsed7 = True Then
                GroupBox7.Visible = True
            End If
            If SetupInfoTemp.AlarmUsed8 = True Then
                GroupBox8.Visible = True
            End If
            ' Each group carries its alarm's name (an F4T's are read at start by AlarmNames.ReadAll).
            For n As Integer = 5 To 8
                ' CallByName looks up AlarmText5 to AlarmText8 by name at run time, so renaming
                ' those properties fails only when this runs, and the Catch absorbs the failure.
                ' Controls.Find with True searches nested containers and takes the first match,
                ' while a Nothing value keeps the designer caption.
                If CallByName(SetupInfoTemp, "AlarmText" & n, CallType.Get) IsNot Nothing Then Controls.Find("GroupBox" & n, True)(0).Text = CallByName(SetupInfoTemp, "AlarmText" & n, CallType.Get)
            Next
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Clears and shows the keypad, remembers the current label, and writes a parsed value as a
    ''' float to register 1734, then waits and audits. The other seven setpoint handlers differ only
    ''' in label, register, message number and audit text.
    ''' </summary>
    Private Sub HighAlarm5_Click(sender As Object, e As EventArgs) Handles HighAlarm5.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Stays 0 when parsing fails, but it is used only inside the If, so a zero from a failed
        ' parse is never sent.
        Dim SetpointFloat As Single

        ' Clearing first means that closing the keypad without typing leaves an empty entry and
        ' the write below is skipped; otherwise the previous entry would be sent again.
        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        ' Read after the keypad closes but before the write, so the audit records the label as it
        ' stood before the change.
        TempValue = HighAlarmLabel5.Text

        ' Text that does not parse is not sent, so a value is written only when it parses.
        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        ' AndAlso stops at empty text. TryParse follows the current culture: "12.5" parses to 12.5
        ' on an English system, while "abc" fails, so nothing is sent or audited.
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' The arguments are transaction handle 0, the controller's network address, start
            ' register 1734, a count of 2 because a 32-bit float fills two 16-bit Modbus
            ' registers, and the update rate.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1734), 2, MainStartup.UpdateRate0)
            ' Puts the float at buffer index 0 of handle 0, which fills both registers prepared
            ' above.
            ComPort.set_Float(0, 0, SetpointFloat)
            ' Sends the prepared transaction once, and the loop below polls IsBusy(0) to wait for
            ' it to finish.
            ComPort.UpdateOnce(0)
            ' Counts loop passes, not elapsed time, so the real wait depends on how fast the loop
            ' spins.
            Dim Timeout As Integer = 0
            ' The loop ends when the port goes idle, the count reaches the limit, or CommError is
            ' already True. If an earlier failure left CommError True, the loop does not run,
            ' Timeout stays 0, and the check after the loop clears the flag.
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                ' On the pass where Timeout reaches the limit, the message shows once and
                ' CommError is set, which also ends the loop; with TimeoutCount 1000, the 1000th
                ' busy pass shows it.
                If Timeout = MainStartup.TimeoutCount Then
                    ' Each handler has its own message number, 179 to 190 in this form, so the
                    ' message alone identifies which button timed out.
                    MessageBox.Show("179-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' Only a wait that ended below the limit clears the shared flag; after a timeout it
            ' stays True for other code that reads ControlMain.CommError.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False

            ' The audit entry is written only when a value was sent, because it sits inside the
            ' If.
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change High Alarm Setpoint 5", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 5 by writing 129 to the single register 1752, which is 18 above that alarm's
    ''' high setpoint register; a login may be required first.
    ''' </summary>
    Private Sub ResetAlarm5_Click(sender As Object, e As EventArgs) Handles ResetAlarm5.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Login1 is shown only when re-authentication is enabled.
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        ' This reads (login OK And LoginFlag) Or re-authentication off. With it off the reset
        ' always runs; with it on, cancelling the login or a False LoginFlag skips the reset and
        ' the audit.
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            ' The audit is written before the command is sent, so it is kept even if the send then
            ' times out; "NA" fills the old and new value slots.
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm 5", SetupInfoTemp, DataLogSettingsTemp)
            ' PresetSingleRegister prepares one 16-bit register, so unlike the setpoint writes it
            ' takes no count.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, (1752), MainStartup.UpdateRate0)
            ' Puts the integer 129 at buffer index 0 of handle 0 for the single register prepared
            ' above.
            ComPort.set_Register(0, 0, 129)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("180-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
        End If
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 5, at register 1736, two above the high register because the float
    ''' written there spans two registers.
    ''' </summary>
    Private Sub LowAlarm5_Click(sender As Object, e As EventArgs) Handles LowAlarm5.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = LowAlarmLabel5.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1736), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("181-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' Audited only after a parsed value was sent, with the old label text and the new
            ' value formatted by the current culture.
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change Low Alarm Setpoint 5", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 6: 1736 + 100 = 1836.
    ''' </summary>
    Private Sub LowAlarm6_Click(sender As Object, e As EventArgs) Handles LowAlarm6.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = LowAlarmLabel6.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' Same two-register float write as alarm 5, moved up one alarm block of 100 registers.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1836), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("182-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change Low Alarm Setpoint 6", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 7: 1736 + 200 = 1936.
    ''' </summary>
    Private Sub LowAlarm7_Click(sender As Object, e As EventArgs) Handles LowAlarm7.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = LowAlarmLabel7.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' The count stays 2, so the write covers 1936 and 1937.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1936), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("183-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change Low Alarm Setpoint 7", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Low setpoint of alarm 8: 1736 + 300 = 2036, the highest register this form writes.
    ''' </summary>
    Private Sub LowAlarm8_Click(sender As Object, e As EventArgs) Handles LowAlarm8.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = LowAlarmLabel8.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' Covers registers 2036 and 2037.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (2036), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("184-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change Low Alarm Setpoint 8", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 6: 1734 + 100 = 1834.
    ''' </summary>
    Private Sub HighAlarm6_Click(sender As Object, e As EventArgs) Handles HighAlarm6.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = HighAlarmLabel6.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' Two registers, 1834 and 1835, which end just below the low setpoint at 1836.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1834), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("185-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change High Alarm Setpoint 6", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 7: 1734 + 200 = 1934.
    ''' </summary>
    Private Sub HighAlarm7_Click(sender As Object, e As EventArgs) Handles HighAlarm7.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = HighAlarmLabel7.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' Covers 1934 and 1935, just below the low setpoint register at 1936.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (1934), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("186-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change High Alarm Setpoint 7", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' High setpoint of alarm 8: 1734 + 300 = 2034.
    ''' </summary>
    Private Sub HighAlarm8_Click(sender As Object, e As EventArgs) Handles HighAlarm8.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        Dim SetpointFloat As Single

        Keyboard1.Display1.Text = ""
        Keyboard1.ShowDialog()

        TempValue = HighAlarmLabel8.Text

        Single.TryParse(Keyboard1.Display1.Text, SetpointFloat)
        If Keyboard1.Display1.Text <> "" AndAlso Single.TryParse(Keyboard1.Display1.Text, SetpointFloat) Then
            ' Covers 2034 and 2035, just below the low setpoint register at 2036.
            ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, (2034), 2, MainStartup.UpdateRate0)
            ComPort.set_Float(0, 0, SetpointFloat)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("187-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
            ' The audit text names alarm 8 explicitly, so the entry records which alarm changed
            ' along with the old and new values.
            AddAudit.Controller(ControlMain, TempValue, SetpointFloat.ToString(), "Change High Alarm Setpoint 8", SetupInfoTemp, DataLogSettingsTemp)
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 6 at 1852, which is alarm 6's high register 1834 + 18, using the same login
    ''' gate and audit-first order as alarm 5.
    ''' </summary>
    Private Sub ResetAlarm6_Click(sender As Object, e As EventArgs) Handles ResetAlarm6.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm 6", SetupInfoTemp, DataLogSettingsTemp)
            ' A single-register write, so no float buffer and no count are involved.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, (1852), MainStartup.UpdateRate0)
            ComPort.set_Register(0, 0, 129)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("188-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 7 at 1952 (1934 + 18), with the same login gate and order as the other resets.
    ''' </summary>
    Private Sub ResetAlarm7_Click(sender As Object, e As EventArgs) Handles ResetAlarm7.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm 7", SetupInfoTemp, DataLogSettingsTemp)
            ' Same value 129 as the other resets; only the register differs.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, (1952), MainStartup.UpdateRate0)
            ComPort.set_Register(0, 0, 129)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("189-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
        End If
    End Sub

    ''' <summary>
    ''' Resets alarm 8 at 2052 (2034 + 18), the last of the four resets in this form.
    ''' </summary>
    Private Sub ResetAlarm8_Click(sender As Object, e As EventArgs) Handles ResetAlarm8.Click
        SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Me, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp,
                          Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        If MainStartup.Menus.ReAuthenticationCkBx = True Then Login1.ShowDialog()
        If Login1.DialogResult = DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
            AddAudit.Controller(ControlMain, "NA", "NA", "Reset Alarm 8", SetupInfoTemp, DataLogSettingsTemp)
            ' Like every other handler, this uses handle 0, so it overwrites any setup an earlier
            ' click left on that handle.
            ComPort.PresetSingleRegister(0, SetupInfoTemp.NetworkAddr, (2052), MainStartup.UpdateRate0)
            ComPort.set_Register(0, 0, 129)
            ComPort.UpdateOnce(0)
            Dim Timeout As Integer = 0
            While ComPort.IsBusy(0) And Timeout < MainStartup.TimeoutCount And ControlMain.CommError = False
                Timeout = Timeout + 1
                If Timeout = MainStartup.TimeoutCount Then
                    MessageBox.Show("190-Communications Error, Please check serial port settings, Ethernet IP Adress and or restart PC")
                    ControlMain.CommError = True
                End If
            End While
            ' As in the other handlers, CommError stays True after a timeout and is cleared only
            ' by a wait that ended below the limit.
            If Timeout < MainStartup.TimeoutCount Then ControlMain.CommError = False
        End If
    End Sub
End Class
