Imports System.Reflection

''' <summary>
''' Profile editor steps and the F4T PID entry check, run through the forms' own handlers.
''' </summary>
Public Class FormsC2Tests

    ''' <summary>
    ''' Event handlers and the fields set below are private instance members, so every lookup uses
    ''' these flags.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Sub Raise(Target As Object, Handler As String, Args As EventArgs)
        ' The handler is called by name with the target as sender. A misspelt name makes GetMethod
        ' return Nothing, and the Invoke then throws.
        Target.GetType().GetMethod(Handler, Flags).Invoke(Target, New Object() {Target, Args})
    End Sub

    ''' <summary>An editor holding the steps Soak, End with the first one selected, as after a profile read.</summary>
    Private Shared Function EditorWithTwoSteps() As ProfileEditor
        Dim Editor As New ProfileEditor
        ' GetProfile is private, and its table gives the editor's own columns for the rows added
        ' below.
        Dim Table As System.Data.DataTable = CType(GetType(ProfileEditor).GetMethod("GetProfile", Flags).Invoke(Editor, Nothing), System.Data.DataTable)
        For Each StepType In {"Soak", "End"}
            ' Each step goes into the table and the list together, so row index and list index
            ' stay equal.
            Dim Row = Table.NewRow : Row("StepType") = StepType : Table.Rows.Add(Row)
            Editor.StepLstBx.Items.Add(StepType)
        Next
        Editor.TempProfile = Table
        ' IsLoaded is private and is set by reflection before the selection. The selection and
        ' every box edit in the tests therefore happen with the flag already on.
        GetType(ProfileEditor).GetField("IsLoaded", Flags).SetValue(Editor, True)
        Editor.StepLstBx.SelectedIndex = 0
        Return Editor
    End Function

    <Fact>
    Public Sub InsertAfterPutsABlankStepAfterTheSelectedOne()
        Dim Editor = EditorWithTwoSteps()
        ' Inserting after Soak adds a blank row at index 1, selects it as "Select Step Type" and
        ' pushes End down to row 2.
        Raise(Editor, "InsertAfterBtn_Click", EventArgs.Empty)
        Assert.Equal(3, Editor.TempProfile.Rows.Count)
        Assert.Equal(1, Editor.StepLstBx.SelectedIndex)
        Assert.Equal("Select Step Type", Editor.StepLstBx.Items(1).ToString)
        Assert.True(Editor.TempProfile.Rows(1).IsNull("StepType"))
        Assert.Equal("End", Editor.TempProfile.Rows(2)("StepType"))
    End Sub

    <Fact>
    Public Sub InsertBeforePutsABlankStepBeforeTheSelectedOne()
        Dim Editor = EditorWithTwoSteps()
        ' With End selected, the blank step goes in at index 1, and End moves to index 2 in both
        ' the list and the table.
        Editor.StepLstBx.SelectedIndex = 1
        Raise(Editor, "InsertBeforeBtn_Click", EventArgs.Empty)
        Assert.Equal(3, Editor.StepLstBx.Items.Count)
        Assert.Equal(1, Editor.StepLstBx.SelectedIndex)
        Assert.Equal("End", Editor.StepLstBx.Items(2).ToString)
        Assert.Equal("End", Editor.TempProfile.Rows(2)("StepType"))
    End Sub

    <Fact>
    Public Sub DeleteStepRemovesTheSelectedStepFromListAndTable()
        Dim Editor = EditorWithTwoSteps()
        ' Soak is selected, so deleting it leaves End alone at index 0 of both.
        Raise(Editor, "DeleteStepBtn_Click", EventArgs.Empty)
        Assert.Equal(1, Editor.TempProfile.Rows.Count)
        Assert.Equal("End", Editor.TempProfile.Rows(0)("StepType"))
        Assert.Equal("End", Editor.StepLstBx.Items(0).ToString)
    End Sub

    <Fact>
    Public Sub SetpointAndTimeBoxesWriteTheSelectedStep()
        Dim Editor = EditorWithTwoSteps()
        ' Step 1 is selected before typing, so the values land in row 1 while row 0 keeps a null
        ' setpoint.
        Editor.StepLstBx.SelectedIndex = 1
        Editor.SP1TxBx.Text = "125.5"
        Editor.HourTxBx.Text = "2"
        Assert.Equal(125.5, CDbl(Editor.TempProfile.Rows(1)("TargetSP1")))
        Assert.Equal(2, CInt(Editor.TempProfile.Rows(1)("Hours")))
        Assert.True(Editor.TempProfile.Rows(0).IsNull("TargetSP1"))
    End Sub

    <Fact>
    Public Sub JumpCountIsStoredWhileTheJumpStepBoxIsEmpty()
        Dim Editor = EditorWithTwoSteps()
        ' The jump step box is emptied first, and the count is still expected to be stored as 3.
        Editor.JumpStepTxBx.Text = ""
        Editor.JumpCntTxBx.Text = "3"
        Assert.Equal(3, CInt(Editor.TempProfile.Rows(0)("JumpCount")))
    End Sub

    <Fact>
    Public Sub JumpStepBelowOneIsNotStored()
        Dim Editor = EditorWithTwoSteps()
        ' A message is expected for -1, so the closer runs only around that entry. Row 0 is
        ' expected to hold 1 afterwards, not -1.
        Dim Answer = StationSetupHandlerTests.BoxCloser()
        Editor.JumpStepTxBx.Text = "-1"
        Answer.Stop()
        Assert.Equal(1, CInt(Editor.TempProfile.Rows(0)("JumpStep")))
    End Sub

    <Fact>
    Public Sub PidSetsRefusesAnOutOfRangeHeatBand()
        Dim Sets As New PidSets
        Dim Panel As New Main1
        Panel.F4TPidSets1(0) = 5
        ' The panel goes into the private ControlMain field. F4TPidSets1(0) starts at 5, so a
        ' refused entry can be seen to leave it alone.
        GetType(PidSets).GetField("ControlMain", Flags).SetValue(Sets, Panel)
        GetType(PidSets).GetField("IsLoaded", Flags).SetValue(Sets, True)
        Sets.ZoneCmBx.Items.Add("Oven PID 1")
        Sets.ZoneCmBx.SelectedIndex = 0
        Sets.HPB1TxBx.Text = "10000"
        Dim Answer = StationSetupHandlerTests.BoxCloser()
        Dim Args As New ComponentModel.CancelEventArgs
        ' Cancel set to True keeps the focus in the box, and the stored value is expected to stay
        ' 5.
        Raise(Sets, "HPB1TxBx_Validating", Args)
        Answer.Stop()
        Assert.True(Args.Cancel)
        Assert.Equal(5.0, Panel.F4TPidSets1(0))
    End Sub

    <Fact>
    Public Sub PidSetsRefusesAChannel2BandThatIsTooLargeOnceScaled()
        Dim Sets As New PidSets
        Dim Panel As New Main1
        ' A divisor of 10 is set for channel 2, and the entry 5000 is expected to be refused once
        ' scaled, leaving PidSet2A1(0) at 5.
        Panel.F4Divisor2 = 10
        Panel.PidSet2A1(0) = 5
        GetType(PidSets).GetField("ControlMain", Flags).SetValue(Sets, Panel)
        Sets.PB2ATxBx.Text = "5000"
        Dim Answer = StationSetupHandlerTests.BoxCloser()
        Dim Args As New ComponentModel.CancelEventArgs
        Raise(Sets, "PB2ATxBx_Validating", Args)
        Answer.Stop()
        Assert.True(Args.Cancel)
        Assert.Equal(5, Panel.PidSet2A1(0))
    End Sub

    <Fact>
    Public Sub Mct4SerialSetupTakesTheChosenBaudRate()
        Dim Form As New MCT4Setup
        Form.NetworkAddr.Text = "1"
        Form.PortCmboBx.Items.Add("COM3")
        Form.PortCmboBx.SelectedIndex = 0
        Form.ModbusRTUCkBx.Checked = True
        Dim Info As New SetupInfo
        Dim Configure = GetType(MCT4Setup).GetMethod("ConfigureModbusRTUSettings", Flags)
        ' With no baud rate chosen, 9600 is expected. Choosing "19200" and configuring again gives
        ' 19200, and COM3 gives port 3.
        Configure.Invoke(Form, New Object() {Info})
        Assert.Equal(9600, CInt(Info.BaudRate))
        Form.BaudRateCmboBx.SelectedItem = "19200"
        Configure.Invoke(Form, New Object() {Info})
        Assert.Equal(19200, CInt(Info.BaudRate))
        Assert.Equal(3, CInt(Info.ComPort))
    End Sub

End Class
