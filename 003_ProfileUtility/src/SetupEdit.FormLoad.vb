' Fills the setup-editing form when it loads, from the shared SetupInfoTemp and ControlMain
' objects and from the row selected in MainStartup.DataGridView1. The Load handler first scales
' the form and two group boxes through rs, then selects the matching main tab, runs
' SetupEditInit.SetupInit and Configure.F4TValues, and copies the resulting values into the form's
' controls. The control-filling steps come after those two calls, so they show whatever the calls
' leave in SetupInfoTemp. Every step sits in one Try block, so the first exception skips all later
' steps and only shows a message.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Timers
Imports Microsoft.Office.Interop.Excel
Imports Profile.Utility.MainStartup
Imports System.IO.File
Imports System.Environment
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class SetupEdit
    ''' <summary>
    ''' Runs once when the form loads. IsLoaded becomes True only if every step below finishes
    ''' without an exception.
    ''' </summary>
    Private Sub Setup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Dim OS As Version = Environment.OSVersion.Version
            ' And binds tighter than Or, so this reads Not((Major = 6 And Minor = 1) Or
            ' DisplayScale). Scaling is skipped on OS version 6.1 and whenever Menus.DisplayScale
            ' is True.
            If Not(OS.Major = 6 And OS.Minor = 1 Or Menus.DisplayScale = True) Then
                Dim factor As Single = 0
                ' The factor tempers the scale. When widthScale is above 1 and TestScale is not
                ' 1.5, the scale is cut to three quarters. Otherwise the factor is 1.
                If MainStartup.widthScale > 1 Then
                    If MainStartup.TestScale = 1.5 Then
                        factor = 1
                    Else
                        factor = 0.75
                    End If
                Else
                    factor = 1
                End If
                rs.FindAllControls(Me)
                ' Example: an 800-pixel-wide form with widthScale 1.25 and TestScale 1.25 gets
                ' factor 0.75, so 800 * 1.25 * 0.75 gives 750. The Single results are converted to
                ' Integer for the Size.
                Dim NewSize As New Size(Me.Size.Width * MainStartup.widthScale * factor, Me.Height * MainStartup.heightScale * factor)
                ' The form's current Width and Height are passed as the starting size. Me.Size is
                ' only set later, so these reads still see the size before scaling.
                rs.ResizeAllControls(Me, Me.Width, Me.Height, NewSize)
                ' Each group box is indexed with FindAllControls before its own resize, and each
                ' gets fixed dimensions as they stand.
                rs.FindAllControls(PVGpBx)
                rs.ResizeAllGroupBoxControls(PVGpBx, 373, 121)
                rs.FindAllControls(LimitGrpBx)
                rs.ResizeAllGroupBoxControls(LimitGrpBx, 216, 86)
                Me.Size = NewSize
            End If
            TopMost = True
            SetupError = True
            SelectForm.Used(Me.Text, ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, Me, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
            Dim loc As Integer
            Dim LocTab As String
            ' If DataGridView1 has no current row, this throws, and the rest of the load falls to
            ' the Catch.
            LocTab = MainStartup.DataGridView1.CurrentRow.Cells("F4tName").Value
            ' The loop starts at index 1, so tab 0 is never selected here. If no tab text matches
            ' the name, the selected tab stays as it was.
            For loc = 1 To MainStartup.MainTab.TabPages.Count - 1
                If LocTab = MainStartup.MainTab.TabPages(loc).Text Then
                    MainStartup.MainTab.SelectedIndex = loc
                    Exit For
                End If
            Next
            ' SetupInit and F4TValues run before any control is filled. The values copied below,
            ' starting with F4tName, are the ones SetupInfoTemp holds after both calls.
            SetupEditInit.SetupInit(SetupInfoTemp, Me)

            Dim Row As Int16 = (MainStartup.DataGridView1.CurrentRow.Index + 1)
            Dim ipaddress As IPAddress() = Dns.GetHostEntry(Dns.GetHostName()).AddressList
            For Each ip As IPAddress In ipaddress
                If ip.AddressFamily = AddressFamily.InterNetwork Then
                    Dim ip_addr As String = ip.ToString()
                End If
            Next

            Configure.F4TValues(SetupInfoTemp, ControlMain, Me, ComPort)
            F4TNameTxtBx.Text = SetupInfoTemp.F4tName

            VarButton5.Text = SetupInfoTemp.VarButton5
            VarButton6.Text = SetupInfoTemp.VarButton6
            VarButton7.Text = SetupInfoTemp.VarButton7
            VarButton8.Text = SetupInfoTemp.VarButton8
            VarButton9.Text = SetupInfoTemp.VarButton9
            VarButton10.Text = SetupInfoTemp.VarButton10
            VarButton11.Text = SetupInfoTemp.VarButton11
            VarButton12.Text = SetupInfoTemp.VarButton12
            Var5Type.Text = SetupInfoTemp.Var5Type
            Var6Type.Text = SetupInfoTemp.Var6Type
            Var7Type.Text = SetupInfoTemp.Var7Type
            Var8Type.Text = SetupInfoTemp.Var8Type
            Var9Type.Text = SetupInfoTemp.Var9Type
            Var10Type.Text = SetupInfoTemp.Var10Type
            Var11Type.Text = SetupInfoTemp.Var11Type
            Var12Type.Text = SetupInfoTemp.Var12Type
            ReadOnlyCkBx5.Checked = SetupInfoTemp.VarReadOnlyCkBx5
            ReadOnlyCkBx6.Checked = SetupInfoTemp.VarReadOnlyCkBx6
            ReadOnlyCkBx7.Checked = SetupInfoTemp.VarReadOnlyCkBx7
            ReadOnlyCkBx8.Checked = SetupInfoTemp.VarReadOnlyCkBx8
            ReadOnlyCkBx9.Checked = SetupInfoTemp.VarReadOnlyCkBx9
            ReadOnlyCkBx10.Checked = SetupInfoTemp.VarReadOnlyCkBx10
            ReadOnlyCkBx11.Checked = SetupInfoTemp.VarReadOnlyCkBx11
            ReadOnlyCkBx12.Checked = SetupInfoTemp.VarReadOnlyCkBx12
            LPBtn1.Text = SetupInfoTemp.Loop1
            LPBtn2.Text = SetupInfoTemp.Loop2
            LPBtn3.Text = SetupInfoTemp.Loop3
            LPBtn4.Text = SetupInfoTemp.Loop4
            ' Each input status maps to a label: 61 gives Digital, 75 or 1540 give Analog, and 246
            ' gives No Input Source. Any other value leaves the label's existing text. The same
            ' mapping repeats for inputs 2 to 4.
            Select Case ControlMain.InputEvent1Status
                Case 61
                    InputStateLbl1.Text = "Digital" + vbCrLf + "Input 1"
                Case 75, 1540
                    InputStateLbl1.Text = "Analog" + vbCrLf + "Input 1"
                Case 246
                    InputStateLbl1.Text = "No Input" + vbCrLf + "Source"
            End Select

            Select Case ControlMain.InputEvent2Status
                Case 61
                    InputStateLbl2.Text = "Digital" + vbCrLf + "Input 2"
                Case 75, 1540
                    InputStateLbl2.Text = "Analog" + vbCrLf + "Input 2"
                Case 246
                    InputStateLbl2.Text = "No Input" + vbCrLf + "Source"
            End Select
            Select Case ControlMain.InputEvent3Status
                Case 61
                    InputStateLbl3.Text = "Digital" + vbCrLf + "Input 3"
                Case 75, 1540
                    InputStateLbl3.Text = "Analog" + vbCrLf + "Input 3"
                Case 246
                    InputStateLbl3.Text = "No Input" + vbCrLf + "Source"
            End Select
            Select Case ControlMain.InputEvent4Status
                Case 61
                    InputStateLbl4.Text = "Digital" + vbCrLf + "Input 4"
                Case 75, 1540
                    InputStateLbl4.Text = "Analog" + vbCrLf + "Input 4"
                Case 246
                    InputStateLbl4.Text = "No Input" + vbCrLf + "Source"
            End Select
            DigitalInTxBx1.Text = SetupInfoTemp.DigitalInTxBx1
            DigitalInTxBx2.Text = SetupInfoTemp.DigitalInTxBx2
            DigitalInTxBx3.Text = SetupInfoTemp.DigitalInTxBx3
            DigitalInTxBx4.Text = SetupInfoTemp.DigitalInTxBx4
            CntrlUnitLbl1.Text = SetupInfoTemp.Unit1
            CntrlUnitLbl2.Text = SetupInfoTemp.Unit2
            CntrlUnitLbl3.Text = SetupInfoTemp.Unit3
            CntrlUnitLbl4.Text = SetupInfoTemp.Unit4

            ' The form's title picks which of the fifty ISetupEdit objects to show, from "Edit
            ' Setup 1" to "Edit Setup 50". A title outside that set shows none of them.
            Select Case Me.Text
                Case "Edit Setup 1"
                    ISetupEdit1.Show()
                Case "Edit Setup 2"
                    ISetupEdit2.Show()
                Case "Edit Setup 3"
                    ISetupEdit3.Show()
                Case "Edit Setup 4"
                    ISetupEdit4.Show()
                Case "Edit Setup 5"
                    ISetupEdit5.Show()
                Case "Edit Setup 6"
                    ISetupEdit6.Show()
                Case "Edit Setup 7"
                    ISetupEdit7.Show()
                Case "Edit Setup 8"
                    ISetupEdit8.Show()
                Case "Edit Setup 9"
                    ISetupEdit9.Show()
                Case "Edit Setup 10"
                    ISetupEdit10.Show()
                Case "Edit Setup 11"
                    ISetupEdit11.Show()
                Case "Edit Setup 12"
                    ISetupEdit12.Show()
                Case "Edit Setup 13"
                    ISetupEdit13.Show()
                Case "Edit Setup 14"
                    ISetupEdit14.Show()
                Case "Edit Setup 15"
                    ISetupEdit15.Show()
                Case "Edit Setup 16"
                    ISetupEdit16.Show()
                Case "Edit Setup 17"
                    ISetupEdit17.Show()
                Case "Edit Setup 18"
                    ISetupEdit18.Show()
                Case "Edit Setup 19"
                    ISetupEdit19.Show()
                Case "Edit Setup 20"
                    ISetupEdit20.Show()
                Case "Edit Setup 21"
                    ISetupEdit21.Show()
                Case "Edit Setup 22"
                    ISetupEdit22.Show()
                Case "Edit Setup 23"
                    ISetupEdit23.Show()
                Case "Edit Setup 24"
                    ISetupEdit24.Show()
                Case "Edit Setup 25"
                    ISetupEdit25.Show()
                Case "Edit Setup 26"
                    ISetupEdit26.Show()
                Case "Edit Setup 27"
                    ISetupEdit27.Show()
                Case "Edit Setup 28"
                    ISetupEdit28.Show()
                Case "Edit Setup 29"
                    ISetupEdit29.Show()
                Case "Edit Setup 30"
                    ISetupEdit30.Show()
                Case "Edit Setup 31"
                    ISetupEdit31.Show()
                Case "Edit Setup 32"
                    ISetupEdit32.Show()
                Case "Edit Setup 33"
                    ISetupEdit33.Show()
                Case "Edit Setup 34"
                    ISetupEdit34.Show()
                Case "Edit Setup 35"
                    ISetupEdit35.Show()
                Case "Edit Setup 36"
                    ISetupEdit36.Show()
                Case "Edit Setup 37"
                    ISetupEdit37.Show()
                Case "Edit Setup 38"
                    ISetupEdit38.Show()
                Case "Edit Setup 39"
                    ISetupEdit39.Show()
                Case "Edit Setup 40"
                    ISetupEdit40.Show()
                Case "Edit Setup 41"
                    ISetupEdit41.Show()
                Case "Edit Setup 42"
                    ISetupEdit42.Show()
                Case "Edit Setup 43"
                    ISetupEdit43.Show()
                Case "Edit Setup 44"
                    ISetupEdit44.Show()
                Case "Edit Setup 45"
                    ISetupEdit45.Show()
                Case "Edit Setup 46"
                    ISetupEdit46.Show()
                Case "Edit Setup 47"
                    ISetupEdit47.Show()
                Case "Edit Setup 48"
                    ISetupEdit48.Show()
                Case "Edit Setup 49"
                    ISetupEdit49.Show()
                Case "Edit Setup 50"
                    ISetupEdit50.Show()
            End Select

            ' This check relies on the text SPLbl3 and SPLbl4 already hold at this point. It only
            ' acts when both labels report a loop connected to SP1 and SP2. In that case loops 1
            ' and 2 are unchecked and disabled, and their labels say the cascade loop is not
            ' connected.
            If SPLbl3.Text.Contains("Control Loop is connected" + vbCrLf + "to SP1") And SPLbl4.Text.Contains("Control Loop is connected" + vbCrLf + "to SP2") Then
                LP1CkBx.Checked = False
                SPLbl1.Text = "Cascade Loop is not connected" + vbCrLf + "to Profile Block"
                LP1CkBx.Enabled = False

                LP2CkBx.Checked = False
                SPLbl2.Text = "Cascade Loop is not connected" + vbCrLf + "to Profile Block"
                LP2CkBx.Enabled = False
            End If
            ' Setting the index to -1 and then back raises SelectedIndexChanged even though the
            ' selection ends up the same. That makes any handler on the list run with the loaded
            ' values. If the saved index is already -1, neither assignment changes the index.
            Dim sindex = ChamberLstBx.SelectedIndex
            ChamberLstBx.SelectedIndex = -1
            ChamberLstBx.SelectedIndex = sindex
            ' An AnalogScale of -1 means no saved choice, so both combo boxes fall back to index
            ' 0. InputScale is only read when AnalogScale is set. An index outside a combo box's
            ' item range throws and ends up in the Catch.
            If SetupInfoTemp.AnalogScale <> -1 Then
                AnalogScaleCmBx.SelectedIndex = SetupInfoTemp.AnalogScale
                InputScaleCmBx.SelectedIndex = SetupInfoTemp.InputScale
            Else
                AnalogScaleCmBx.SelectedIndex = 0
                InputScaleCmBx.SelectedIndex = 0
            End If
            IsLoaded = True

        Catch ex As System.Exception
            ' The form stays open with whatever controls were filled before the failure, and
            ' IsLoaded is not set by this handler.
            MsgBox("Setup could not be loaded: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub
End Class
