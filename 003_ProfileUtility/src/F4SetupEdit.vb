''' <summary>
''' Edits the names, units, events, alarms and read-only flags of a legacy F4 controller that is
''' already on the network (Edit Units/Labels, channel 1 to 3). Each station has its own window,
''' IF4SetupEditN, opened with the title "Edit Setup N". The layout is F4Setup's without the
''' communications page; the values come from SetupEditInit.F4SetupInit and are saved by
''' SaveSettings.F4SaveSetupEditValues, then applied to the panel by F4SetupExit.SaveAdresses.
''' </summary>
Public Class F4SetupEdit

    Private ComPort As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    Public Control As Control1
    Private Alarm11 As Alarm1
    Private Alarm22 As Alarm2
    Private Limit As Limit
    Private SetupGraph As SetupGraph
    Private Tune As Tune
    Private DataLogSetup As DataLogSetup
    Private SoftAlarms As SoftAlarms
    Private ProfileEditor As ProfileEditor
    Private ViewData As ViewData
    Private Profile1 As Profile1
    Private PMSetupEdit As PMSetupEdit
    Private FileName As String = ""
    Private DataLogSettingsTemp As DataLogSettings
    Private Variables As Variables
    Private PidSets As PidSets
    Private Tolerance As Tolerance
    Private Analog As Analog
    Private Database As Database
    Private ReportSettingsTemp As ReportMgr

    Private rs As New Resize

    Private Sub F4SetupEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim myos As OperatingSystem = Environment.OSVersion
            Dim ver As Version = myos.Version
            ' The same scaling rule as PMSetupEdit: skipped on OS 6.1 or when DisplayScale is set.
            If ver.Major = 6 And ver.Minor = 1 Or MainStartup.Menus.DisplayScale = True Then
            Else
                Dim AdditionalScale As Single = 0
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        AdditionalScale = 1.0
                    Else
                        AdditionalScale = 0.75
                    End If
                Else
                    AdditionalScale = 1
                End If
                rs.FindAllControls(Me)
                Dim newSize As New Size
                newSize = New Size(Me.Size.Width * MainStartup.widthScale * AdditionalScale, Me.Height * MainStartup.heightScale * AdditionalScale)
                rs.ResizeAllControls(Me, Me.Width, Me.Height, newSize)
                Me.Size = newSize
            End If
            Me.TopMost = True
            MainStartup.SetupError = True
            ' The title "Edit Setup N" set by the opener selects the station's objects.
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, Me, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            MainStartup.MainTab.SelectedIndex = MainStartup.DataGridView1.CurrentRow.Index + 1
            SetupEditInit.F4SetupInit(SetupInfoTemp, Me)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' The present state is held only in the button text. Any text other than "NO" switches to
    ''' "NO", which hides the loop and units fields for this sensor.
    ''' </summary>
    Private Sub SensorPresentBtn1_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn1.Click
        TogglePresent(SensorPresentBtn1, LoopCmboBx1, UnitsTxBx1)
    End Sub

    Private Sub SensorPresentBtn2_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn2.Click
        TogglePresent(SensorPresentBtn2, LoopCmboBx2, UnitsTxBx2)
    End Sub

    Private Sub SensorPresentBtn3_Click(sender As Object, e As EventArgs) Handles SensorPresentBtn3.Click
        TogglePresent(SensorPresentBtn3, LoopCmboBx3, UnitsTxBx3)
    End Sub

    Private Sub TogglePresent(Btn As Button, LoopCmboBx As ComboBox, UnitsTxBx As TextBox)
        If Btn.Text = "NO" Then
            Btn.ForeColor = Color.DarkGreen
            Btn.BackColor = Color.Gainsboro
            Btn.Text = "YES"
            LoopCmboBx.Visible = True
            UnitsTxBx.Visible = True
        Else
            Btn.ForeColor = Color.Black
            Btn.BackColor = Color.Gainsboro
            Btn.Text = "NO"
            LoopCmboBx.Visible = False
            UnitsTxBx.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Event outputs, alarms and digital inputs keep their state in the button text. Any text
    ''' other than "Used" becomes "Used".
    ''' </summary>
    Private Sub UsedButton_Click(sender As Object, e As EventArgs) Handles OutButton1.Click, OutButton2.Click, OutButton3.Click, OutButton4.Click, OutButton5.Click, OutButton6.Click, OutButton7.Click, OutButton8.Click, AlarmButton1.Click, AlarmButton2.Click, DigitalInBtn1.Click, DigitalInBtn2.Click, DigitalInBtn3.Click, DigitalInBtn4.Click
        Dim Btn As Button = CType(sender, Button)
        If Btn.Text = "Used" Then
            Btn.Text = "Not Used"
        Else
            Btn.Text = "Used"
        End If
    End Sub

    ''' <summary>
    ''' Typing a bare "F" or "C" prefixes the degree sign, as in PMSetupEdit.
    ''' </summary>
    Private Sub UnitsTxBx_TextChanged(sender As Object, e As EventArgs) Handles UnitsTxBx1.TextChanged, UnitsTxBx2.TextChanged, UnitsTxBx3.TextChanged
        Dim Box As TextBox = CType(sender, TextBox)
        If Box.Text = "F" Or Box.Text = "C" Then
            Box.Text = Chr(176) & Box.Text
        End If
    End Sub

    Private Sub CancelBut_Click(sender As Object, e As EventArgs) Handles CancelBut.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the edited values into the station's SetupInfo, applies them to its windows and
    ''' writes Settings\SettingsF4T&lt;N&gt;.XML, like PMSetupEdit. Off-line rows are saved without
    ''' touching the controller.
    ''' </summary>
    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Try
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, Me, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Dim a As Integer = SetupInfoTemp.F4TRowNumber
            Dim OffLine As Boolean = MainStartup.DataGridView1.Rows(a).Cells("NetworkAddress").Value = "Off Line"
            SaveSettings.F4SaveSetupEditValues(SetupInfoTemp, ControlMain, Me)
            If Not OffLine Then
                F4SetupExit.SaveAdresses(ComPort, ControlMain, SetupInfoTemp, Control, DataLogSetup, SetupGraph, ProfileEditor, DataLogSettingsTemp)
            End If

            Dim SavePath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            If Not System.IO.Directory.Exists(SavePath) Then
                System.IO.Directory.CreateDirectory(SavePath)
            End If
            If XmlFileHelper.SaveXML(System.IO.Path.Combine(SavePath, FileName), SetupInfoTemp, GetType(SetupInfo)) = True Then
                MessageBox.Show("Setup Saved")
            End If
            MainStartup.DataGridView1.Rows(a).Cells("F4tName").Value = SetupInfoTemp.F4tName
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Close()
    End Sub

End Class
