''' <summary>
''' Edits the loop names, units, events and alarms of an MCT4 controller already on the network
''' (Edit Units/Labels on a channel 20 row). Each station has its own window, IMCT4SetupEditN,
''' opened with the title "MCT4 Setup Edit N". The values come from SetupEditInit.MCT4SetupInit;
''' Save and Exit stores them with SaveSettings.MCT4SaveSetupEditValues, applies them to the panel
''' with SetupExit2.MC4TInitEdit and writes Settings\SettingsF4T&lt;N&gt;.XML. The configuration
''' and limit rules are those of MCT4Setup.
''' </summary>
Public Class MCT4SetupEdit

    Private ComPort As AxMBAXPLib.AxMbaxp = New AxMBAXPLib.AxMbaxp
    Private ControlMain As Main1
    Private SetupInfoTemp As SetupInfo
    Private SetupEdit As SetupEdit
    Private F4SetupEdit As F4SetupEdit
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
    Private MenuMgrTemp As New MenuMgr

    ''' <summary>
    ''' The station number is the last word of the title. The whole title cannot be passed to
    ''' SelectForm.Used, whose digit scan would read "MCT4 Setup Edit 1" as 41.
    ''' </summary>
    Private Function StationText() As String
        Return Me.Text.Substring(Me.Text.LastIndexOf(" ") + 1)
    End Function

    Private Sub SelectStation()
        SelectForm.Used(StationText(), ControlMain, ComPort, SetupInfoTemp, Control, Alarm11, Alarm22, FileName, Tune, DataLogSetup, Limit, ViewData, Profile1, SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor, SetupGraph, PMSetupEdit, DataLogSettingsTemp, Variables, Analog, Database, ReportSettingsTemp, Tolerance, PidSets)
    End Sub

    Private Sub MCT4SetupEdit_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Me.TopMost = True
            SelectStation()
            SetupEditInit.MCT4SetupInit(SetupInfoTemp, Me)
            ProfileCkBx.Checked = SetupInfoTemp.ProfileUsed
        Catch

        End Try
    End Sub

    ' Shows the first Count loop rows with the given names; the rest are hidden.
    Private Sub ShowLoops(ParamArray Names() As String)
        Dim Boxes() As TextBox = {CntrlTxBx1, CntrlTxBx2, CntrlTxBx3}
        Dim Units() As Label = {CntrlUnitLbl1, CntrlUnitLbl2, CntrlUnitLbl3}
        Dim Labels() As Label = {LoopLbl1, LoopLbl2, LoopLbl3}
        For i As Integer = 0 To 2
            Dim Shown As Boolean = i < Names.Length
            Boxes(i).Visible = Shown
            Units(i).Visible = Shown
            Labels(i).Visible = Shown
            If Shown Then
                Boxes(i).Text = Names(i)
                Labels(i).Text = If(Names(i).StartsWith("Loop "), "Control " & Names(i), Names(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Indexes follow the items: 0 single loop, 1 cascade, 2 two loop, 3 one loop plus cascade,
    ''' 4 three loop. A checked limit takes the slot after the last control loop. A single loop
    ''' controller has events 1 to 3 only.
    ''' </summary>
    Private Sub CtrlTypeCmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CtrlTypeCmBx.SelectedIndexChanged
        ' Indexes 3 and 4 use all three rows, so a checked limit is rejected as in LimitCkBx_CheckedChanged.
        If CtrlTypeCmBx.SelectedIndex >= 3 AndAlso LimitCkBx.Checked Then
            MessageBox.Show("Limit is not available for this configuration")
            LimitCkBx.Checked = False
        End If
        Select Case CtrlTypeCmBx.SelectedIndex
            Case 0
                If LimitCkBx.Checked Then ShowLoops("Loop 1", "Limit") Else ShowLoops("Loop 1")
            Case 1
                If LimitCkBx.Checked Then ShowLoops("Cascade Primary Loop", "Cascade Secondary Loop", "Limit") Else ShowLoops("Cascade Primary Loop", "Cascade Secondary Loop")
            Case 2
                If LimitCkBx.Checked Then ShowLoops("Loop 1", "Loop 2", "Limit") Else ShowLoops("Loop 1", "Loop 2")
            Case 3
                ShowLoops("Loop 1", "Cascade Primary Loop", "Cascade Secondary Loop")
            Case 4
                ShowLoops("Loop 1", "Loop 2", "Loop 3")
        End Select
        If CtrlTypeCmBx.SelectedIndex >= 0 Then
            Dim Shown As Boolean = CtrlTypeCmBx.SelectedIndex <> 0
            For Each c As Control In New Control() {EventText4, OutButton4, ReadOnly4, EventText5, OutButton5, ReadOnly5, EventText6, OutButton6, ReadOnly6}
                c.Visible = Shown
            Next
        End If
    End Sub

    Private Sub LimitCkBx_CheckedChanged(sender As Object, e As EventArgs) Handles LimitCkBx.CheckedChanged
        If SetupInfoTemp Is Nothing Then Exit Sub
        If LimitCkBx.Checked = True Then
            SetupInfoTemp.MCTLimit = True
            Select Case CtrlTypeCmBx.SelectedIndex
                Case 0, 1, 2
                    CtrlTypeCmBx_SelectedIndexChanged(CtrlTypeCmBx, EventArgs.Empty)
                Case 3, 4
                    MessageBox.Show("Limit is not available for this configuration")
                    LimitCkBx.Checked = False
            End Select
        Else
            SetupInfoTemp.MCTLimit = False
            CtrlTypeCmBx_SelectedIndexChanged(CtrlTypeCmBx, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' The output state is held in the button text. Any text other than "Used" becomes "Used".
    ''' </summary>
    Private Sub OutButton_Click(sender As Object, e As EventArgs) Handles OutButton1.Click, OutButton2.Click, OutButton3.Click, OutButton4.Click, OutButton5.Click, OutButton6.Click, OutButton7.Click, OutButton8.Click, OutButton9.Click
        Dim Btn As Button = CType(sender, Button)
        If Btn.Text = "Used" Then
            Btn.Text = "Not Used"
        Else
            Btn.Text = "Used"
        End If
    End Sub

    Private Sub CancelBut_Click(sender As Object, e As EventArgs) Handles CancelBut.Click
        Me.Close()
    End Sub

    Private Sub ExitButton_Click(sender As Object, e As EventArgs) Handles ExitButton.Click
        Try
            SelectStation()
            SetupInfoTemp.ProfileUsed = ProfileCkBx.Checked
            SaveSettings.MCT4SaveSetupEditValues(SetupInfoTemp, ControlMain, MenuMgrTemp, Me)
            SetupExit2.MC4TInitEdit(SetupInfoTemp, ControlMain, Me, Control, DataLogSetup, DataLogSettingsTemp)

            Dim SavePath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            If Not System.IO.Directory.Exists(SavePath) Then
                System.IO.Directory.CreateDirectory(SavePath)
            End If
            If XmlFileHelper.SaveXML(System.IO.Path.Combine(SavePath, FileName), SetupInfoTemp, GetType(SetupInfo)) = True Then
                MessageBox.Show("Setup Saved")
            End If
            MainStartup.DataGridView1.Rows(SetupInfoTemp.F4TRowNumber).Cells("F4tName").Value = SetupInfoTemp.F4tName
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Me.Close()
    End Sub

End Class
