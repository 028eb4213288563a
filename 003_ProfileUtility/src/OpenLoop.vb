' Sets up open-loop detection for up to four control loops on a controller reached through the
' ComPort Modbus control, and keeps the matching PC-side alarm flags in the shared setup object.
' On load, SetAddresses maps the controller configuration to a base register address for each
' loop. The four loop groups are then read in turn: enable state at the base address, loop time at
' base+2, and deviation as a float at base+4. The checkboxes and clear-error buttons write to the
' controller at once. The Return button writes only the values whose text has changed, saves
' SetupInfoTemp as XML, and closes the form.
Imports System.IO

Public Class OpenLoop

    ' Open Loop Dialog
    ' Implements Open Loop Register Settings for Loss of control

    Dim ComPort As New AxMBAXPLib.AxMbaxp
    Dim ControlMain As Main1
    Dim SetupInfoTemp As SetupInfo 'Stores current setup info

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
    Private PMSetupEdit As PMSetupEdit
    Dim DataLogSettingsTemp As DataLogSettings
    Private TempValue As String = ""
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Dim Analog As Analog
    Dim Database As Database
    Dim ReportSettingsTemp As ReportMgr

    Dim ComFlag As Boolean = False
    ''' <summary>
    ''' These hold each loop's time and deviation text exactly as it was shown after loading.
    ''' ReturnBtn_Click compares the text boxes against them to decide what to write, and the
    ''' Validated handlers put them back when an entry does not parse. For loops that are not in use
    ''' they stay "".
    ''' </summary>
    Dim LoopTime1 As String = ""
    Dim LoopTime2 As String = ""
    Dim LoopTime3 As String = ""
    Dim LoopTime4 As String = ""
    Dim LoopDev1 As String = ""
    Dim LoopDev2 As String = ""
    Dim LoopDev3 As String = ""
    Dim LoopDev4 As String = ""
    ''' <summary>
    ''' These are the base holding-register addresses of the loops. From each base, the code uses +2
    ''' for loop time, +4 for the two-register deviation float, +6 for the address handed to
    ''' ControlMain, and +8 for the clear-error write. SetAddresses overwrites them according to the
    ''' configuration. Any loop it does not assign keeps these initial values: 2762 for loop 1 and 0
    ''' for the others.
    ''' </summary>
    Dim CntrlLoopAddr1 As Integer = 2762
    Dim CntrlLoopAddr2 As Integer = 0
    Dim CntrlLoopAddr3 As Integer = 0
    Dim CntrlLoopAddr4 As Integer = 0
    Dim rs As New Resize     'class used to resize the form and dialog components

    Private Sub OpenLoop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim OsVer As Version
            OsVer = Environment.OSVersion.Version
            ' And binds tighter than Or, so this reads as (version 6.1) Or DisplayScale. In either
            ' case the designer layout is kept. Otherwise the form and its contents are scaled by
            ' the startup width and height factors.
            If (OsVer.Major = 6) And (OsVer.Minor = 1) Or (MainStartup.Menus.DisplayScale = True) Then

            Else
                ' The whole form is scaled first. Me.Size is assigned only after the group boxes
                ' are handled, so the new size is computed from the unscaled width and height.
                rs.FindAllControls(Me)
                Dim FormSize As System.Drawing.Size = New System.Drawing.Size(CInt(Me.Width * MainStartup.widthScale), CInt(Me.Height * MainStartup.heightScale))
                rs.ResizeAllControls(Me, Me.Width, Me.Height, FormSize)

                ' Each loop group box is rescaled on its own, and all four get the same 388 by 222
                ' arguments.
                rs.FindAllControls(OpenLoopGrpBx1)
                rs.ResizeAllGroupBoxControls(OpenLoopGrpBx1, 388, 222)

                rs.FindAllControls(OpenLoopGrpBx2)
                rs.ResizeAllGroupBoxControls(OpenLoopGrpBx2, 388, 222)

                rs.FindAllControls(OpenLoopGrpBx3)
                rs.ResizeAllGroupBoxControls(OpenLoopGrpBx3, 388, 222)

                rs.FindAllControls(OpenLoopGrpBx4)
                rs.ResizeAllGroupBoxControls(OpenLoopGrpBx4, 388, 222)

                Me.Size = FormSize
            End If
            'Retrieve Form instances and start onboard COM port
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName,
                            Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, _
                            F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog,
                            Database, ReportSettingsTemp, Tolerance, PidSets)

            ' This must run before any loop is read, because it sets the CntrlLoopAddr values used
            ' below. It also relies on SetupInfoTemp and ControlMain having been filled by the
            ' call above, since this class assigns them nowhere else.
            SetAddresses(SetupInfoTemp)

            ' Only the first flag is checked for Nothing before all four are converted. Setting
            ' Checked raises the PCAlarmCkBx handlers whenever the value changes, and those
            ' handlers push the same value into ControlMain and back into SetupInfoTemp.
            If SetupInfoTemp.OpenLoopAlarmPC1 IsNot Nothing Then
                PCAlarmCkBx1.Checked = CBool(SetupInfoTemp.OpenLoopAlarmPC1)
                PCAlarmCkBx2.Checked = CBool(SetupInfoTemp.OpenLoopAlarmPC2)
                PCAlarmCkBx3.Checked = CBool(SetupInfoTemp.OpenLoopAlarmPC3)
                PCAlarmCkBx4.Checked = CBool(SetupInfoTemp.OpenLoopAlarmPC4)
            End If

            ' Each loop follows the same three-read sequence. Every read sets up slot 0, fires it
            ' once, and waits on WaitFor.F4CommOK before Register(0, 0) or Float(0, 0) is taken.
            ' Because of this, each read sees its own reply and not the one from the request
            ' before it.
            If SetupInfoTemp.Loop1 = "YES" Then
                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr1, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                ' A reading of 59 is treated as detection off, and any other value as on. Changing
                ' Checked here raises OpenLoopEnableCkBx1_CheckedChanged, which writes 106 or 59
                ' back to this register. For example, if the box starts unchecked and the register
                ' reads 100, the box turns checked and 106 is written.
                If ComPort.Register(0, 0) = 59 Then
                    OpenLoopEnableCkBx1.Checked = False
                    OpenLoopStatusLbl1.Text = "Open Loop Detect Disabled"
                    OpenLoopStatusLbl1.ForeColor = Color.Black
                    ComPort.UpdateDisable(165)
                Else
                    OpenLoopEnableCkBx1.Checked = True
                    OpenLoopStatusLbl1.Text = "Detecting..."
                    OpenLoopStatusLbl1.ForeColor = Color.Black
                    ' This turns on the slot-165 read that SetAddresses set up on
                    ' ControlMain.OpenLoopAddr1 (base+6). A disabled loop leaves that slot off.
                    ComPort.UpdateEnable(165)
                End If

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr1 + 2, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                ' "{0:0}" shows the register as a whole number, so a reading of 30 shows as "30".
                ' The same text is kept in LoopTime1 for the change check on Return.
                LoopTimeTxBx1.Text = String.Format("{0:0}", ComPort.Register(0, 0))
                LoopTime1 = LoopTimeTxBx1.Text

                ' The deviation is a float that spans two registers at base+4. "{0:0.0}" rounds it
                ' for display, so 12.34 shows and is stored as "12.3".
                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr1 + 4, Tag1:=2, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopDevTxBx1.Text = String.Format("{0:0.0}", ComPort.Float(0, 0))
                LoopDev1 = LoopDevTxBx1.Text
                UnitLbl1.Text = SetupInfoTemp.Unit1

            End If

            ' This does the same as loop 1, using CntrlLoopAddr2 and the update slot 166.
            If SetupInfoTemp.Loop2 = "YES" Then
                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr2, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                If ComPort.Register(0, 0) = 59 Then
                    OpenLoopEnableCkBx2.Checked = False
                    OpenLoopStatusLbl2.Text = "Open Loop Detect Disabled"
                    OpenLoopStatusLbl2.ForeColor = Color.Black
                    ComPort.UpdateDisable(166)
                Else
                    OpenLoopEnableCkBx2.Checked = True
                    OpenLoopStatusLbl2.Text = "Detecting..."
                    OpenLoopStatusLbl2.ForeColor = Color.Black
                    ComPort.UpdateEnable(166)
                End If

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr2 + 2, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopTimeTxBx2.Text = String.Format("{0:0}", ComPort.Register(0, 0))
                LoopTime2 = LoopTimeTxBx2.Text

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr2 + 4, Tag1:=2, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopDevTxBx2.Text = String.Format("{0:0.0}", ComPort.Float(0, 0))
                LoopDev2 = LoopDevTxBx2.Text
                UnitLbl2.Text = SetupInfoTemp.Unit2

            End If

            ' This does the same as loop 1, using CntrlLoopAddr3 and the update slot 167.
            If SetupInfoTemp.Loop3 = "YES" Then
                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr3, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                If ComPort.Register(0, 0) = 59 Then
                    OpenLoopEnableCkBx3.Checked = False
                    OpenLoopStatusLbl3.Text = "Open Loop Detect Disabled"
                    OpenLoopStatusLbl3.ForeColor = Color.Black
                    ComPort.UpdateDisable(167)
                Else
                    OpenLoopEnableCkBx3.Checked = True
                    OpenLoopStatusLbl3.Text = "Detecting..."
                    OpenLoopStatusLbl3.ForeColor = Color.Black
                    ComPort.UpdateEnable(167)
                End If

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr3 + 2, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopTimeTxBx3.Text = String.Format("{0:0}", ComPort.Register(0, 0))
                LoopTime3 = LoopTimeTxBx3.Text

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr3 + 4, Tag1:=2, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopDevTxBx3.Text = String.Format("{0:0.0}", ComPort.Float(0, 0))
                LoopDev3 = LoopDevTxBx3.Text
                UnitLbl3.Text = SetupInfoTemp.Unit3
            End If

            ' This does the same as loop 1, using CntrlLoopAddr4 and the update slot 168.
            If SetupInfoTemp.Loop4 = "YES" Then
                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr4, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                If ComPort.Register(0, 0) = 59 Then
                    OpenLoopEnableCkBx4.Checked = False
                    OpenLoopStatusLbl4.Text = "Open Loop Detect Disabled"
                    OpenLoopStatusLbl4.ForeColor = Color.Black
                    ComPort.UpdateDisable(168)
                Else
                    OpenLoopEnableCkBx4.Checked = True
                    OpenLoopStatusLbl4.Text = "Detecting..."
                    OpenLoopStatusLbl4.ForeColor = Color.Black
                    ComPort.UpdateEnable(168)
                End If

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr4 + 2, Tag1:=1, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopTimeTxBx4.Text = String.Format("{0:0}", ComPort.Register(0, 0))
                LoopTime4 = LoopTimeTxBx4.Text

                ComPort.ReadHoldingRegisters(0, 1, CntrlLoopAddr4 + 4, Tag1:=2, Timeout:=500)   'read control settings 
                ComPort.UpdateOnce(Tag:=0)
                If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = True
                LoopDevTxBx4.Text = String.Format("{0:0.0}", ComPort.Float(0, 0))
                LoopDev4 = LoopDevTxBx4.Text
                UnitLbl4.Text = SetupInfoTemp.Unit4
            End If
        Catch ex As Exception
            ' A failed load disables Return. That way, partly read values are neither written to
            ' the controller nor saved to the settings file.
            ReturnBtn.Enabled = False
            MessageBox.Show("Error loading open loop settings: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Each loop's values are written only where the text box differs from its snapshot taken at
    ''' load. The setup object is then saved as XML, and the form closes whether or not the save
    ''' succeeded.
    ''' </summary>
    Private Sub ReturnBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnBtn.Click
        Dim SaveOK As Boolean

        ' The comparison is on text, not on number. With a snapshot of "12.3", an entry of "12.3"
        ' writes nothing, but "12.30" writes 12.3 again. Loops that are not in use keep "" in both
        ' places and so are skipped.
        If (LoopDevTxBx1.Text <> LoopDev1) Then            'only write register on change
            ' A count of 2 registers is used because the float needs both halves of base+4. The
            ' value is set from the text after the request is set up and before UpdateOnce sends
            ' it.
            ComPort.PresetMultipleRegisters(0, 1, CntrlLoopAddr1 + 4, 2, Timeout:=500)
            ComPort.Float(0, 0) = LoopDevTxBx1.Text
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopTimeTxBx1.Text <> LoopTime1) Then          'only write register on change
            ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr1 + 2, Timeout:=500)
            ' The Validated handler accepts any Single, but CInt rounds to the nearest even
            ' integer. For example, "2.5" is written as 2 and "3.5" is written as 4.
            ComPort.Register(0, 0) = CInt(LoopTimeTxBx1.Text)
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopDevTxBx2.Text <> LoopDev2) Then            'only write register on change
            ComPort.PresetMultipleRegisters(0, 1, CntrlLoopAddr2 + 4, 2, Timeout:=500)
            ComPort.Float(0, 0) = LoopDevTxBx2.Text
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopTimeTxBx2.Text <> LoopTime2) Then          'only write register on change
            ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr2 + 2, Timeout:=500)
            ComPort.Register(0, 0) = CInt(LoopTimeTxBx2.Text)
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopDevTxBx3.Text <> LoopDev3) Then            'only write register on change
            ComPort.PresetMultipleRegisters(0, 1, CntrlLoopAddr3 + 4, 2, Timeout:=500)
            ComPort.Float(0, 0) = LoopDevTxBx3.Text
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopTimeTxBx3.Text <> LoopTime3) Then          'only write register on change
            ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr3 + 2, Timeout:=500)
            ComPort.Register(0, 0) = CInt(LoopTimeTxBx3.Text)
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopDevTxBx4.Text <> LoopDev4) Then            'only write register on change
            ComPort.PresetMultipleRegisters(0, 1, CntrlLoopAddr4 + 4, 2, Timeout:=500)
            ComPort.Float(0, 0) = LoopDevTxBx4.Text
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If
        If (LoopTimeTxBx4.Text <> LoopTime4) Then          'only write register on change
            ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr4 + 2, Timeout:=500)
            ComPort.Register(0, 0) = CInt(LoopTimeTxBx4.Text)
            ComPort.UpdateOnce(Tag:=0)
            If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
        End If

        ' Save data in the SetupInfoTemp class to update the HMI information
        SaveOK = XmlFileHelper.SaveXML(Path.Combine(Path.Combine(Environment.GetFolderPath _
                              (Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), FileName), _
                              SetupInfoTemp, GetType(SetupInfo))

        ' The controller writes above have already been sent at this point, so a "Save Error"
        ' affects only the XML file.
        If SaveOK Then MessageBox.Show("Settings Saved") Else MessageBox.Show("Save Error")
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs both on a user click and when OpenLoop_Load sets Checked. Checked writes 106 and
    ''' starts the slot-165 read. Unchecked writes 59, the value that load treats as disabled, and
    ''' stops that read.
    ''' </summary>
    Private Sub OpenLoopEnableCkBx1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLoopEnableCkBx1.CheckedChanged
        Dim sData As Short = 0

        If OpenLoopEnableCkBx1.Checked Then
            sData = 106
            ComPort.UpdateEnable(165)
        Else
            sData = 59
            ComPort.UpdateDisable(165)
        End If

        ' This is a single-register write to the loop's base address, the same register that load
        ' reads for the enable state.
        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr1, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False

    End Sub

    ''' <summary>
    ''' The clear-error button writes 129 to base+8 of loop 1. The other three buttons do the same
    ''' for their own loop base.
    ''' </summary>
    Private Sub ClearErrorBtn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearErrorBtn1.Click
        Dim sData As Short = 0
        sData = 129
        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr1 + 8, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    ''' <summary>
    ''' This fires after the box loses focus. Text that cannot parse as a Single is replaced by the
    ''' value from load, so Return sees no change for that box.
    ''' </summary>
    Private Sub LoopDevTxBx1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopDevTxBx1.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopDevTxBx1.Text, TempValue) = False Then
            LoopDevTxBx1.Text = LoopDev1
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub OpenLoopEnableCkBx2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLoopEnableCkBx2.CheckedChanged
        Dim sData As Short = 0

        If OpenLoopEnableCkBx2.Checked Then
            sData = 106
            ComPort.UpdateEnable(166)
        Else
            sData = 59
            ComPort.UpdateDisable(166)
        End If

        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr2, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    Private Sub OpenLoopEnableCkBx3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLoopEnableCkBx3.CheckedChanged
        Dim sData As Short = 0

        If OpenLoopEnableCkBx3.Checked Then
            sData = 106
            ComPort.UpdateEnable(167)
        Else
            sData = 59
            ComPort.UpdateDisable(167)
        End If

        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr3, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    Private Sub OpenLoopEnableCkBx4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLoopEnableCkBx4.CheckedChanged
        Dim sData As Short = 0

        If OpenLoopEnableCkBx4.Checked Then
            sData = 106
            ComPort.UpdateEnable(168)
        Else
            sData = 59
            ComPort.UpdateDisable(168)
        End If

        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr4, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    ''' <summary>
    ''' The PC alarm choice goes to two places. ControlMain gets it for the running application, and
    ''' SetupInfoTemp gets it for the XML save on Return. The other three handlers do the same for
    ''' loops 2 to 4.
    ''' </summary>
    Private Sub PCAlarmCkBx1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCAlarmCkBx1.CheckedChanged
        If PCAlarmCkBx1.Checked = True Then
            ControlMain.OpenLoopAlarm1 = True
            SetupInfoTemp.OpenLoopAlarmPC1 = True
        Else
            ControlMain.OpenLoopAlarm1 = False
            SetupInfoTemp.OpenLoopAlarmPC1 = False
        End If
    End Sub

    Private Sub PCAlarmCkBx2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCAlarmCkBx2.CheckedChanged
        If PCAlarmCkBx2.Checked = True Then
            ControlMain.OpenLoopAlarm2 = True
            SetupInfoTemp.OpenLoopAlarmPC2 = True
        Else
            ControlMain.OpenLoopAlarm2 = False
            SetupInfoTemp.OpenLoopAlarmPC2 = False
        End If
    End Sub

    Private Sub PCAlarmCkBx3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCAlarmCkBx3.CheckedChanged
        If PCAlarmCkBx3.Checked = True Then
            ControlMain.OpenLoopAlarm3 = True
            SetupInfoTemp.OpenLoopAlarmPC3 = True
        Else
            ControlMain.OpenLoopAlarm3 = False
            SetupInfoTemp.OpenLoopAlarmPC3 = False
        End If
    End Sub

    Private Sub PCAlarmCkBx4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PCAlarmCkBx4.CheckedChanged
        If PCAlarmCkBx4.Checked = True Then
            ControlMain.OpenLoopAlarm4 = True
            SetupInfoTemp.OpenLoopAlarmPC4 = True
        Else
            ControlMain.OpenLoopAlarm4 = False
            SetupInfoTemp.OpenLoopAlarmPC4 = False
        End If
    End Sub

    ''' <summary>
    ''' The loop time is checked as a Single here, even though Return converts it with CInt.
    ''' </summary>
    Private Sub LoopTimeTxBx1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopTimeTxBx1.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopTimeTxBx1.Text, TempValue) = False Then
            LoopTimeTxBx1.Text = LoopTime1
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopTimeTxBx2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopTimeTxBx2.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopTimeTxBx2.Text, TempValue) = False Then
            LoopTimeTxBx2.Text = LoopTime2
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopTimeTxBx3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopTimeTxBx3.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopTimeTxBx3.Text, TempValue) = False Then
            LoopTimeTxBx3.Text = LoopTime3
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopTimeTxBx4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopTimeTxBx4.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopTimeTxBx4.Text, TempValue) = False Then
            LoopTimeTxBx4.Text = LoopTime4
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopDevTxBx2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopDevTxBx2.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopDevTxBx2.Text, TempValue) = False Then
            LoopDevTxBx2.Text = LoopDev2
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopDevTxBx3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopDevTxBx3.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopDevTxBx3.Text, TempValue) = False Then
            LoopDevTxBx3.Text = LoopDev3
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    Private Sub LoopDevTxBx4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles LoopDevTxBx4.Validated
        Dim TempValue As Single = 0
        If Single.TryParse(LoopDevTxBx4.Text, TempValue) = False Then
            LoopDevTxBx4.Text = LoopDev4
            MessageBox.Show("Incorrect Number format!")
        End If
    End Sub

    ''' <summary>
    ''' This does the same as ClearErrorBtn1 for loop 2, writing 129 to CntrlLoopAddr2+8.
    ''' </summary>
    Private Sub ClearErrorBtn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearErrorBtn2.Click
        Dim sData As Short = 0

        sData = 129
        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr2 + 8, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    ''' <summary>
    ''' This does the same for loop 3 at CntrlLoopAddr3+8.
    ''' </summary>
    Private Sub ClearErrorBtn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearErrorBtn3.Click
        Dim sData As Short = 0

        sData = 129
        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr3 + 8, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub

    ''' <summary>
    ''' This does the same for loop 4 at CntrlLoopAddr4+8.
    ''' </summary>
    Private Sub ClearErrorBtn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearErrorBtn4.Click
        Dim sData As Short = 0

        sData = 129
        ComPort.PresetSingleRegister(0, 1, CntrlLoopAddr4 + 8, Timeout:=500) 'write register
        ComPort.Register(0, 0) = sData
        ComPort.UpdateOnce(Tag:=0)

        If WaitFor.F4CommOK(ComPort) <> True Then ComFlag = False
    End Sub


    ''' <summary>
    ''' The Loop flags decide which groups are shown and validated. F4TConfig decides the register
    ''' address and caption of each group. The method also sets ControlMain's OpenLoopAddr values
    ''' and sets up the read slots 165 to 168 that load later enables or disables.
    ''' </summary>
    Private Sub SetAddresses(ByVal SetupInfoTemp As SetupInfo)
        Dim ProfileOrderTicket As Object

        ' Set the control loop address based on the control loop and number of loops
        If SetupInfoTemp.Loop1 = "YES" Then OpenLoopGrpBx1.Visible = True Else OpenLoopGrpBx1.Visible = False
        If SetupInfoTemp.Loop2 = "YES" Then OpenLoopGrpBx2.Visible = True Else OpenLoopGrpBx2.Visible = False
        If SetupInfoTemp.Loop3 = "YES" Then OpenLoopGrpBx3.Visible = True Else OpenLoopGrpBx3.Visible = False
        If SetupInfoTemp.Loop4 = "YES" Then OpenLoopGrpBx4.Visible = True Else OpenLoopGrpBx4.Visible = False
        ' Mono validates every box while the form closes, hidden ones too: the empty boxes of
        ' loops not in use take no part, so they show no "Incorrect Number format!".
        For LoopNo As Integer = 1 To 4
            ' Choose picks the group box by index, 1 to 4. The loop flag taken with the same index
            ' decides whether that group's controls validate.
            For Each Box As Control In Choose(LoopNo, OpenLoopGrpBx1, OpenLoopGrpBx2, OpenLoopGrpBx3, OpenLoopGrpBx4).Controls
                Box.CausesValidation = Choose(LoopNo, SetupInfoTemp.Loop1, SetupInfoTemp.Loop2, SetupInfoTemp.Loop3, SetupInfoTemp.Loop4) = "YES"
            Next
        Next

        ' F4TConfig is matched as a string. The values "1" to "4" give plain control loops spaced
        ' 160 apart from 2762. The values "6" onward put a cascade loop at 4024, and "A" to "C"
        ' add a second one at 4224. Any control loops are then placed from 2762 upward. For
        ' example, "7" gives loop 1 at 4024 (ControlMain gets 4030) and loop 2 at 2762
        ' (ControlMain gets 2768).
        ProfileOrderTicket = SetupInfoTemp.F4TConfig
        Select Case ProfileOrderTicket
            Case "1"
                CntrlLoopAddr1 = 2762
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
            Case "2"
                CntrlLoopAddr1 = 2762
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                CntrlLoopAddr2 = 2922
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
            Case "3"
                CntrlLoopAddr1 = 2762
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                CntrlLoopAddr2 = 2922
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                CntrlLoopAddr3 = 3082
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
            Case "4"
                CntrlLoopAddr1 = 2762
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Control Loop"
                CntrlLoopAddr2 = 2922
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName2 & " Control Loop"
                CntrlLoopAddr3 = 3082
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                CntrlLoopAddr4 = 3242
                OpenLoopGrpBx4.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
                ControlMain.OpenLoopAddr4 = CntrlLoopAddr4 + 6
            ' For "5" and for any value not listed, no address or caption is set. The
            ' CntrlLoopAddr fields keep their initial values, and ControlMain's OpenLoopAddr
            ' values are not touched here.
            Case "5"
            Case "6"
                ' In the cascade cases, group captions take zone names that skip ahead. Group 2
                ' uses ZoneName3, and later groups use ZoneName4 to ZoneName6.
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
            Case "7"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 2762
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
            Case "8"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 2762
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                CntrlLoopAddr3 = 2922
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
            Case "9"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 2762
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Control Loop"
                CntrlLoopAddr3 = 2922
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName4 & " Control Loop"
                CntrlLoopAddr4 = 3082
                OpenLoopGrpBx4.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
                ControlMain.OpenLoopAddr4 = CntrlLoopAddr4 + 6
            Case "A"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 4224
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
            Case "B"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 4224
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                CntrlLoopAddr3 = 2762
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
            Case "C"
                CntrlLoopAddr1 = 4024
                OpenLoopGrpBx1.Text = SetupInfoTemp.ZoneName1 & " Cascade Loop"
                CntrlLoopAddr2 = 4224
                OpenLoopGrpBx2.Text = SetupInfoTemp.ZoneName3 & " Cascade Loop"
                CntrlLoopAddr3 = 2762
                OpenLoopGrpBx3.Text = SetupInfoTemp.ZoneName5 & " Control Loop"
                CntrlLoopAddr4 = 2922
                OpenLoopGrpBx4.Text = SetupInfoTemp.ZoneName6 & " Control Loop"
                ControlMain.OpenLoopAddr1 = CntrlLoopAddr1 + 6
                ControlMain.OpenLoopAddr2 = CntrlLoopAddr2 + 6
                ControlMain.OpenLoopAddr3 = CntrlLoopAddr3 + 6
                ControlMain.OpenLoopAddr4 = CntrlLoopAddr4 + 6
        End Select
        ' read control loop outputs once to update display
        ComPort.ReadHoldingRegisters(165, 1, ControlMain.OpenLoopAddr1, Tag1:=1, Timeout:=MainStartup.UpdateRate1)
        ' Slots 165 to 168 are only set up here, each at ControlMain's loop address with
        ' UpdateRate1 as the timeout. OpenLoop_Load and the enable checkboxes switch them on or
        ' off per loop. Loops not assigned above use whatever address ControlMain already holds.
        ComPort.ReadHoldingRegisters(166, 1, ControlMain.OpenLoopAddr2, Tag1:=1, Timeout:=MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(167, 1, ControlMain.OpenLoopAddr3, Tag1:=1, Timeout:=MainStartup.UpdateRate1)
        ComPort.ReadHoldingRegisters(168, 1, ControlMain.OpenLoopAddr4, Tag1:=1, Timeout:=MainStartup.UpdateRate1)

    End Sub

    ''' <summary>
    ''' This clears only the OpenLoopAlarmEnable flags on ControlMain. The OpenLoopAlarm flags
    ''' chosen with the PC alarm checkboxes and stored in SetupInfoTemp stay as they are.
    ''' </summary>
    Private Sub AlmSilenceBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlmSilenceBtn.Click
        ControlMain.OpenLoopAlarmEnable1 = False
        ControlMain.OpenLoopAlarmEnable2 = False
        ControlMain.OpenLoopAlarmEnable3 = False
        ControlMain.OpenLoopAlarmEnable4 = False
    End Sub


End Class
