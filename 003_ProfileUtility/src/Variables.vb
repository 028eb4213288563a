' Runs a form for eight remote variables, numbered 5 to 12, that writes their values to a
' controller through the AxMbaxp control held in ComPort. Each variable has two buttons. The
' VarBtn buttons switch a digital value between ON and OFF by writing one register. The AVarBtn
' buttons ask for a number and write it as a float across two registers starting two above the
' variable's base address. On load the form may be rescaled, its form references are passed to
' SelectForm.Used, and captions are filled from SetupInfoTemp. Every click follows the same order:
' a read-only check, an optional login, an optional log note, a write on slot 0, a bounded busy
' wait that sets or clears the shared ControlMain.CommError flag, and then a call to Controller
' with the old and new values.
Imports AxMBAXPLib
Public Class Variables
    ''' <summary>
    ''' Created with the form and passed to SelectForm.Used. Every handler reconfigures slot 0 of
    ''' this control with PresetMultipleRegisters before it fills the slot and sends it.
    ''' </summary>
    Dim ComPort As New AxMbaxp
    ''' <summary>
    ''' None of these references, nor those on the next lines, is assigned anywhere in this class.
    ''' They are only handed to SelectForm.Used in Variables_Load and read afterwards, so every
    ''' handler depends on that call having run first.
    ''' </summary>
    Dim ControlMain As Main1, SetupInfoTemp As SetupInfo, SetupEdit As SetupEdit, Control As Control1
    Dim Alarm11 As Alarm1, Alarm22 As Alarm2, Limit As Limit, SetupGraph As SetupGraph, Tune As Tune
    Dim DataLogSetup As DataLogSetup, SoftAlarms As SoftAlarms, ProfileEditor As ProfileEditor, ViewData As ViewData
    Dim Profile1 As Profile1, F4SetupEdit As F4SetupEdit, FileName As String = "", PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings, TempValue As String = "", jp As Variables
    Dim PidSets As PidSets, Tolerance As Tolerance, Analog As Analog, Database As Database, ReportSettingsTemp As ReportMgr
    ''' <summary>
    ''' Resize helper that only Variables_Load uses, to rescale the form and its two group boxes.
    ''' </summary>
    Dim rs As New Resize
    ''' <summary>
    ''' Prepares the form each time it loads: it may rescale the form, collects the shared
    ''' references, copies the variable names onto labels and analog buttons, and decides whether
    ''' Main1's remote control menu item is offered.
    ''' </summary>
    Private Sub Variables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim vers As Version = System.Environment.OSVersion.Version
        ' And binds tighter than Or, so the test reads (Major is 6 and Minor is 1) or DisplayScale
        ' is True, and a true result skips resizing. For example, OS version 6.1 never resizes,
        ' while version 10.0 resizes only when DisplayScale is False.
        If vers.Major = 6 And vers.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then
        Else
            ' Controls are collected before each resize call: first for the whole form, then again
            ' for each group box just before that box is resized. The group box calls pass fixed
            ' numbers as given rather than values taken from newSize.
            rs.FindAllControls(Me)
            ' The current size is scaled by MainStartup's factors. A 600 by 400 form with
            ' widthScale 1.25 and heightScale 1.5 becomes 750 by 600, and fractional products are
            ' converted to whole pixels.
            Dim newSize As New Size(Me.Width * My.Forms.MainStartup.widthScale, Me.Height * My.Forms.MainStartup.heightScale)
            ' The unchanged Me.Width and Me.Height are passed here because the form itself is only
            ' resized at the end of this block.
            rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)
            rs.FindAllControls(DigitalGrpBx)
            rs.ResizeAllGroupBoxControls(DigitalGrpBx, 178, 446)
            rs.FindAllControls(AnalogGrpBx)
            rs.ResizeAllGroupBoxControls(AnalogGrpBx, 248, 446)
            ' Set last, so the control resizing above works from the original dimensions.
            Me.Size = newSize
        End If
        ' The lines below read SetupInfoTemp and ControlMain straight away, so the form's
        ' references must be in place once this call returns.
        Call SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Me, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
        ' Digital labels get the same VarText values as the analog buttons below. Digital handlers
        ' build their audit description from these labels, and analog handlers build theirs from
        ' the button captions.
        DigitalLbl5.Text = SetupInfoTemp.VarText5
        DigitalLbl6.Text = SetupInfoTemp.VarText6
        DigitalLbl7.Text = SetupInfoTemp.VarText7
        DigitalLbl8.Text = SetupInfoTemp.VarText8
        DigitalLbl9.Text = SetupInfoTemp.VarText9
        DigitalLbl10.Text = SetupInfoTemp.VarText10
        DigitalLbl11.Text = SetupInfoTemp.VarText11
        DigitalLbl12.Text = SetupInfoTemp.VarText12
        AVarBtn5.Text = SetupInfoTemp.VarText5
        AVarBtn6.Text = SetupInfoTemp.VarText6
        AVarBtn7.Text = SetupInfoTemp.VarText7
        AVarBtn8.Text = SetupInfoTemp.VarText8
        AVarBtn9.Text = SetupInfoTemp.VarText9
        AVarBtn10.Text = SetupInfoTemp.VarText10
        AVarBtn11.Text = SetupInfoTemp.VarText11
        AVarBtn12.Text = SetupInfoTemp.VarText12
        ' The menu item is hidden only when all eight VarButton settings equal "Not Used", or when
        ' VarButton5 is Nothing. VB compares a Nothing string as empty, so these comparisons do
        ' not fail on Nothing. For example, VarButton7 set to anything else with the rest "Not
        ' Used" shows the item.
        If (SetupInfoTemp.VarButton5 = "Not Used" And SetupInfoTemp.VarButton6 = "Not Used" And SetupInfoTemp.VarButton7 = "Not Used" And SetupInfoTemp.VarButton8 = "Not Used" And SetupInfoTemp.VarButton9 = "Not Used" And SetupInfoTemp.VarButton10 = "Not Used" And SetupInfoTemp.VarButton11 = "Not Used" And SetupInfoTemp.VarButton12 = "Not Used") Or SetupInfoTemp.VarButton5 Is Nothing Then
            ControlMain.RemoteControlMenuItem.Visible = False
        Else
            ' Enabled is set as well as Visible, so after this load a shown item can be clicked.
            ControlMain.RemoteControlMenuItem.Enabled = True
            ControlMain.RemoteControlMenuItem.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Hide keeps this form instance and its control values alive, so reopening it shows the last
    ''' captions and values without reloading from the controller.
    ''' </summary>
    Private Sub ReturnBtn_Click(sender As Object, e As EventArgs) Handles ReturnBtn.Click
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Toggles digital variable 5 on the controller. The button's current caption decides the new
    ''' state and the register value written.
    ''' </summary>
    Private Sub VarBtn5_Click(sender As Object, e As EventArgs) Handles VarBtn5.Click
        ' With VarReadOnlyCkBx5 set, the click does nothing and shows nothing. The analog button
        ' for variable 5 checks the same flag.
        If SetupInfoTemp.VarReadOnlyCkBx5 = False Then
            ' The login dialog is shown only when re-authentication is turned on. Otherwise
            ' Login1's result is ignored by the test below.
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            ' And binds before Or, so the write goes ahead when (the dialog returned OK and
            ' LoginFlag is True) or re-authentication is off. With re-authentication on, a
            ' cancelled dialog or a False LoginFlag leads to the message in the Else branch.
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' Captured before the toggle, so Controller later receives the caption as it was
                ' before the click, then the caption after it.
                Dim ButtonName As String = VarBtn5.Text
                ' Sets slot 0 to write a single register at VarAddr5 on the controller at
                ' NetworkAddr. The value itself is placed in Register(0, 0) below.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr5, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    ' A note goes into the data log only while ControlMain's DataTimer runs. Line
                    ' breaks in the variable name become spaces, so "Fan" and "Speed" on two lines
                    ' gives "Fan Speed Changed by User".
                    Note((SetupInfoTemp.VarText5.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                ' Any caption other than "ON", including the designer's initial text, counts as
                ' off and is switched to ON. The caption and colour change before the write is
                ' sent, and they stay changed whatever the wait below reports.
                If (VarBtn5.Text = "ON") Then
                    VarBtn5.Text = "OFF"
                    VarBtn5.ForeColor = Color.Black
                    ' 62 is the value written when switching to OFF, and 63 when switching to ON.
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn5.Text = "ON"
                    VarBtn5.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ' Sends slot 0's queued write once. The loop below then polls IsBusy to see when
                ' the exchange has finished.
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' A busy spin that counts loop passes, not time. It ends when the port is no
                ' longer busy, when Counter reaches TimeoutCount, or at once if CommError is
                ' already True.
                While (ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount) And ControlMain.CommError = False
                    Counter = Counter + 1
                    ' Reached only on the last allowed pass. The message is shown once and
                    ' CommError is set, which also ends the loop and makes later writes skip their
                    ' wait.
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                ' Clears the error flag whenever the limit was not reached. This includes entering
                ' with CommError already True: the loop never runs, Counter stays 0, and with
                ' TimeoutCount at 5 the flag is reset here.
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' For this variable, Controller is called on every successful toggle whatever
                ' AuditEnableCkBx holds. Variables 6 to 12 call it only when that box is set.
                Controller(ControlMain, ButtonName, VarBtn5.Text, DigitalLbl5.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
            Else
                ' Shown only when re-authentication is on and the login did not give both an OK
                ' result and a True LoginFlag. Nothing is written in that case.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 6 in the same order as VarBtn5_Click, with its own read-only flag,
    ''' address and labels.
    ''' </summary>
    Private Sub VarBtn6_Click(sender As Object, e As EventArgs) Handles VarBtn6.Click
        If SetupInfoTemp.VarReadOnlyCkBx6 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn6.Text
                ' Targets VarAddr6. Each digital handler writes one register at its own variable's
                ' base address.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr6, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText6.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                ' The caption again decides the direction: "ON" becomes OFF and writes 62,
                ' anything else becomes ON and writes 63.
                If (VarBtn6.Text = "ON") Then
                    VarBtn6.Text = "OFF"
                    VarBtn6.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn6.Text = "ON"
                    VarBtn6.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Same bounded wait as for variable 5, ending on idle, on the pass limit, or on an
                ' error that is already set.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' The audit call depends on AuditEnableCkBx here. It passes the caption from
                ' before the click, the caption after it, and DigitalLbl6's text followed by "
                ' Changed".
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn6.Text, DigitalLbl6.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 7, using VarReadOnlyCkBx7, VarAddr7, VarText7 and DigitalLbl7.
    ''' </summary>
    Private Sub VarBtn7_Click(sender As Object, e As EventArgs) Handles VarBtn7.Click
        If SetupInfoTemp.VarReadOnlyCkBx7 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn7.Text
                ' A single register at VarAddr7, filled with 62 or 63 depending on the caption
                ' before the click.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr7, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText7.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                If (VarBtn7.Text = "ON") Then
                    VarBtn7.Text = "OFF"
                    VarBtn7.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn7.Text = "ON"
                    VarBtn7.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' If TimeoutCount is 0 or less, this loop never runs. Counter stays 0 and is not
                ' below the limit, so CommError keeps whatever value it had.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Audit runs only when auditing is enabled. A timed-out write is still reported,
                ' because the caption has already changed.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn7.Text, DigitalLbl7.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 8, using VarReadOnlyCkBx8, VarAddr8, VarText8 and DigitalLbl8.
    ''' </summary>
    Private Sub VarBtn8_Click(sender As Object, e As EventArgs) Handles VarBtn8.Click
        If SetupInfoTemp.VarReadOnlyCkBx8 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn8.Text
                ' A single register at VarAddr8. As in the other digital handlers, slot 0 is set
                ' up before the value is placed in Register(0, 0).
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr8, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText8.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                ' For example, a caption of "OFF" becomes "ON" in ForestGreen, 63 is written, and
                ' Controller later receives "OFF" and then "ON".
                If (VarBtn8.Text = "ON") Then
                    VarBtn8.Text = "OFF"
                    VarBtn8.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn8.Text = "ON"
                    VarBtn8.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Bounded wait shared in form with every other handler. A failure sets
                ' ControlMain.CommError, which other forms can also read.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Auditing is conditional here, unlike the unconditional call in VarBtn5_Click.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn8.Text, DigitalLbl8.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 9, using VarReadOnlyCkBx9, VarAddr9, VarText9 and DigitalLbl9.
    ''' </summary>
    Private Sub VarBtn9_Click(sender As Object, e As EventArgs) Handles VarBtn9.Click
        If SetupInfoTemp.VarReadOnlyCkBx9 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn9.Text
                ' A single register at VarAddr9 on the controller at SetupInfoTemp.NetworkAddr.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr9, 1, 1000)
                ' The note is written before the value is sent, so it is logged even if the write
                ' later times out.
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText9.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                If (VarBtn9.Text = "ON") Then
                    VarBtn9.Text = "OFF"
                    VarBtn9.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn9.Text = "ON"
                    VarBtn9.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Stops at the first of three events: the port goes idle, Counter reaches
                ' TimeoutCount, or CommError is already set.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Reports the change only when auditing is enabled.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn9.Text, DigitalLbl9.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 10, using VarReadOnlyCkBx10, VarAddr10, VarText10 and DigitalLbl10.
    ''' </summary>
    Private Sub VarBtn10_Click(sender As Object, e As EventArgs) Handles VarBtn10.Click
        If SetupInfoTemp.VarReadOnlyCkBx10 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn10.Text
                ' A single register at VarAddr10.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr10, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText10.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                ' Switching to OFF turns the caption black and writes 62. Switching to ON turns it
                ' ForestGreen and writes 63.
                If (VarBtn10.Text = "ON") Then
                    VarBtn10.Text = "OFF"
                    VarBtn10.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn10.Text = "ON"
                    VarBtn10.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Same pass-counted wait as the other handlers. A second click during a slow write
                ' cannot interleave, because this loop keeps the UI thread busy until it ends.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Controller gets the old caption, the new caption and DigitalLbl10's text
                ' followed by " Changed".
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn10.Text, DigitalLbl10.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 11. Unlike the other digital handlers, it reads the caption before
    ''' the login dialog is shown rather than after.
    ''' </summary>
    Private Sub VarBtn11_Click(sender As Object, e As EventArgs) Handles VarBtn11.Click
        If SetupInfoTemp.VarReadOnlyCkBx11 = False Then
            ' Captured before the login dialog. The caption is not changed by a failed login, so
            ' the value passed to Controller still matches the state before the toggle.
            Dim ButtonName As String = VarBtn11.Text
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' A single register at VarAddr11, sent only after the login test passes.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr11, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText11.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                If (VarBtn11.Text = "ON") Then
                    VarBtn11.Text = "OFF"
                    VarBtn11.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn11.Text = "ON"
                    VarBtn11.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Bounded wait on slot 0, as for the other variables.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Audit call, made only when auditing is enabled.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn11.Text, DigitalLbl11.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles digital variable 12, the last of the digital set, using VarReadOnlyCkBx12,
    ''' VarAddr12, VarText12 and DigitalLbl12.
    ''' </summary>
    Private Sub VarBtn12_Click(sender As Object, e As EventArgs) Handles VarBtn12.Click
        If SetupInfoTemp.VarReadOnlyCkBx12 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = VarBtn12.Text
                ' A single register at VarAddr12.
                ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr12, 1, 1000)
                If ControlMain.DataTimer.Enabled = True Then
                    Note((SetupInfoTemp.VarText12.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                End If
                If (VarBtn12.Text = "ON") Then
                    VarBtn12.Text = "OFF"
                    VarBtn12.ForeColor = Color.Black
                    ComPort.Register(0, 0) = 62
                Else
                    VarBtn12.Text = "ON"
                    VarBtn12.ForeColor = Color.ForestGreen
                    ComPort.Register(0, 0) = 63
                End If
                ComPort.UpdateOnce(0)
                Dim Counter As Integer = 0
                ' Bounded wait on slot 0. A timeout shows the communications message once and
                ' leaves CommError set.
                While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                    Counter = Counter + 1
                    If Counter = MainStartup.TimeoutCount Then
                        MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                        ControlMain.CommError = True
                    End If
                End While
                If Counter < MainStartup.TimeoutCount Then
                    ControlMain.CommError = False
                End If
                ' Audit call, made only when auditing is enabled.
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, VarBtn12.Text, DigitalLbl12.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a new analog value for variable 5 on the Keyboard1 dialog and writes it as a float.
    ''' It then shows the value on AnalogLbl5 and reports the change.
    ''' </summary>
    Private Sub AVarBtn5_Click(sender As Object, e As EventArgs) Handles AVarBtn5.Click
        ' Shares the read-only flag with the digital button for variable 5, so one setting blocks
        ' both ways of changing it.
        If SetupInfoTemp.VarReadOnlyCkBx5 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' The old value shown on the label, kept so Controller can report both the value
                ' before and the value after.
                Dim ButtonName As String = AnalogLbl5.Text
                ' Cleared before the dialog opens, so a value entered for an earlier variable
                ' cannot be read back as this one's.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Text that does not parse, empty text included, ends the handler: nothing is
                ' written, shown or audited. Parsing follows the PC's current culture, so
                ' the decimal separator depends on regional settings.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                ' Display1 was cleared before the dialog; empty text, nothing entered, has already
                ' ended the handler above, so this test always passes here.
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText5.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' The float goes into two registers starting two above the base address. With
                    ' VarAddr5 at 100, registers 102 and 103 are written, leaving the digital
                    ' register at 100 untouched.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr5 + 2, 2, 1000)
                    ' The control places the float into the slot's two registers. Only the value
                    ' is set here; the addresses were fixed by the call above.
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' The label is updated even when the wait above ends in a communications error.
                ' ToString follows the current culture, matching the parse.
                AnalogLbl5.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Only a value that parsed reaches here, so the new value is the one written.
                    Controller(ControlMain, ButtonName, AnalogLbl5.Text, AVarBtn5.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 6 in the same order as AVarBtn5_Click, at VarAddr6 +
    ''' 2.
    ''' </summary>
    Private Sub AVarBtn6_Click(sender As Object, e As EventArgs) Handles AVarBtn6.Click
        If SetupInfoTemp.VarReadOnlyCkBx6 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' Old value shown on the label, passed to Controller as the value before the
                ' change.
                Dim ButtonName As String = AnalogLbl6.Text
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Unparsed text ends the handler early, so nothing is written, logged or audited.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText6.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting at VarAddr6 + 2 hold the float.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr6 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' The label shows the parsed Single, not the raw text, so an entry of "1.50"
                ' appears as "1.5".
                AnalogLbl6.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Reports the old and new label text, with AVarBtn6's caption followed by "
                    ' Changed" as the description.
                    Controller(ControlMain, ButtonName, AnalogLbl6.Text, AVarBtn6.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 7, at VarAddr7 + 2.
    ''' </summary>
    Private Sub AVarBtn7_Click(sender As Object, e As EventArgs) Handles AVarBtn7.Click
        If SetupInfoTemp.VarReadOnlyCkBx7 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = AnalogLbl7.Text
                ' Clearing Display1 first means the dialog starts empty for every click.
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Culture-dependent parse. On a failure the method returns without touching the
                ' controller.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText7.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting two above VarAddr7.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr7 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    ' Same pass-counted wait as the other writes.
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' Updated after the wait, whatever its outcome.
                AnalogLbl7.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, AnalogLbl7.Text, AVarBtn7.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 8, at VarAddr8 + 2.
    ''' </summary>
    Private Sub AVarBtn8_Click(sender As Object, e As EventArgs) Handles AVarBtn8.Click
        If SetupInfoTemp.VarReadOnlyCkBx8 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' Label text before the change, passed to Controller.
                Dim ButtonName As String = AnalogLbl8.Text
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText8.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting at VarAddr8 + 2.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr8 + 2, 2, 1000)
                    ' The Single entered on the keyboard dialog is the value sent.
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' The label holds the value just sent, formatted by ToString.
                AnalogLbl8.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, AnalogLbl8.Text, AVarBtn8.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 9, at VarAddr9 + 2.
    ''' </summary>
    Private Sub AVarBtn9_Click(sender As Object, e As EventArgs) Handles AVarBtn9.Click
        If SetupInfoTemp.VarReadOnlyCkBx9 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = AnalogLbl9.Text
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Only a successfully parsed number carries on past this line.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    ' A log note is added only while DataTimer runs, before the write is sent.
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText9.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting at VarAddr9 + 2.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr9 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                AnalogLbl9.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Controller receives the old label text, the new label text and AVarBtn9's
                    ' caption followed by " Changed".
                    Controller(ControlMain, ButtonName, AnalogLbl9.Text, AVarBtn9.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 10, at VarAddr10 + 2.
    ''' </summary>
    Private Sub AVarBtn10_Click(sender As Object, e As EventArgs) Handles AVarBtn10.Click
        If SetupInfoTemp.VarReadOnlyCkBx10 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = AnalogLbl10.Text
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Parse failure returns early with no write and no audit.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText10.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting two above VarAddr10.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr10 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    ' The wait ends when the port goes idle, when the pass limit is reached, or at
                    ' once if CommError is already set.
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' Shows the value sent, whatever the result of the wait.
                AnalogLbl10.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    Controller(ControlMain, ButtonName, AnalogLbl10.Text, AVarBtn10.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 11, at VarAddr11 + 2.
    ''' </summary>
    Private Sub AVarBtn11_Click(sender As Object, e As EventArgs) Handles AVarBtn11.Click
        If SetupInfoTemp.VarReadOnlyCkBx11 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                Dim ButtonName As String = AnalogLbl11.Text
                Keyboard1.Display1.Text = ""
                ' The keyboard dialog is modal, so the handler waits here until it closes.
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText11.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting at VarAddr11 + 2.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr11 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' The label is refreshed with the parsed value.
                AnalogLbl11.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Audit call, made only when auditing is enabled.
                    Controller(ControlMain, ButtonName, AnalogLbl11.Text, AVarBtn11.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a new analog value for variable 12, the last analog button, at VarAddr12 + 2.
    ''' </summary>
    Private Sub AVarBtn12_Click(sender As Object, e As EventArgs) Handles AVarBtn12.Click
        If SetupInfoTemp.VarReadOnlyCkBx12 = False Then
            If MainStartup.Menus.ReAuthenticationCkBx = True Then
                Login1.ShowDialog()
            End If
            If Login1.DialogResult = Windows.Forms.DialogResult.OK And MainStartup.LoginFlag = True Or MainStartup.Menus.ReAuthenticationCkBx = False Then
                ' Old label value, kept for the audit call.
                Dim ButtonName As String = AnalogLbl12.Text
                Keyboard1.Display1.Text = ""
                Keyboard1.ShowDialog()
                Dim ValueReal As Single
                ' Culture-dependent parse. On a failure the handler ends without writing.
                If Not Single.TryParse(Keyboard1.Display1.Text, ValueReal) Then Exit Sub
                If Keyboard1.Display1.Text <> "" Then
                    If ControlMain.DataTimer.Enabled = True Then
                        Note((SetupInfoTemp.VarText12.Replace(vbNewLine, " ")) + " Changed by User", ControlMain, ViewData, DataLogSetup, DataLogSettingsTemp)
                    End If
                    ' Two registers starting at VarAddr12 + 2, following the same layout as the
                    ' other analog variables.
                    ComPort.PresetMultipleRegisters(0, SetupInfoTemp.NetworkAddr, ControlMain.VarAddr12 + 2, 2, 1000)
                    ComPort.Float(0, 0) = ValueReal
                    ComPort.UpdateOnce(0)
                    Dim Counter As Integer = 0
                    ' The pass-counted wait is bounded by MainStartup.TimeoutCount.
                    While ComPort.IsBusy(0) And Counter < MainStartup.TimeoutCount And ControlMain.CommError = False
                        Counter = Counter + 1
                        If Counter = MainStartup.TimeoutCount Then
                            MessageBox.Show("Communications Error, Please check serial port settings and or driver and or restart PC")
                            ControlMain.CommError = True
                        End If
                    End While
                    If Counter < MainStartup.TimeoutCount Then
                        ControlMain.CommError = False
                    End If
                End If
                ' Updated after the wait, so it shows the value that was sent.
                AnalogLbl12.Text = ValueReal.ToString()
                If MainStartup.Menus.AuditEnableCkBx = True Then
                    ' Reports old and new values only when auditing is enabled.
                    Controller(ControlMain, ButtonName, AnalogLbl12.Text, AVarBtn12.Text + " Changed", SetupInfoTemp, DataLogSettingsTemp)
                End If
            Else
                ' Shown when re-authentication is on and the login failed, in which case nothing
                ' is entered or written.
                MessageBox.Show("Invalid Login Attempt, Parameter will not be changed!")
            End If
        End If
    End Sub
End Class
