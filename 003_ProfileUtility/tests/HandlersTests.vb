''' <summary>
''' Handlers of the graph setup and the MCT4 profile editor, through the forms' own controls.
''' </summary>
Public Class SetupGraphAndMCT4EditorHandlerTests

    <Fact>
    Public Sub SetupGraphPenCheckBoxesShowAndHideTheirSeries()
        Dim Graph As New SetupGraph With {.Text = "Setup Graph 1"}
        Dim Chart = MainStartup.ControlMain1.Chart1
        SetupGraph.IsLoaded = True
        Try
            Graph.PenChkBx20.Checked = True
            Assert.True(Chart.Series("PID 1 Setpoint").Enabled)
            Assert.Equal("On", Graph.PenChkBx20.Text)
            Graph.PenChkBx20.Checked = False
            Assert.False(Chart.Series("PID 1 Setpoint").Enabled)
            Assert.Equal(CInt(CheckState.Unchecked), CInt(MainStartup.SetupInfo1.PenCkBx20))

            ' An analog pen: AinCkBx32 drives "Analog 32" and is stored as AinPenCkBx32.
            Graph.AinCkBx32.Checked = True
            Assert.True(Chart.Series("Analog 32").Enabled)
            Assert.True(CBool(MainStartup.SetupInfo1.AinPenCkBx32))
            Assert.False(Chart.Series("Analog 33").Enabled)

            ' A band pen shows only while its current setpoint pen is shown.
            Graph.CurrentSPCkBx1.Checked = False
            Graph.HighBandChkBx.Checked = True
            Assert.False(Chart.Series("High Band").Enabled)
            Assert.True(CBool(MainStartup.SetupInfo1.BandHighCkBx))
        Finally
            SetupGraph.IsLoaded = False
        End Try
    End Sub

    <Fact>
    Public Sub MCT4EditorInsertAfterAddsAStepThatTakesItsOwnValues()
        Dim Editor As New MCT4ProfileEditor With {.Text = "Profile Editor 1"}
        Editor.Show()
        Try
            Assert.Equal(1, Editor.StepLstBx.Items.Count)
            Editor.SP1TxBx.Text = "100"
            Editor.InsertAfterBtn.PerformClick()

            Assert.Equal(2, Editor.TempProfile.Rows.Count)
            Assert.Equal(2, Editor.StepLstBx.Items.Count)
            Assert.Equal(1, Editor.StepLstBx.SelectedIndex)
            ' The new step starts blank and keeps what is typed for it.
            Assert.Equal("0", Editor.SP1TxBx.Text)
            Editor.SP1TxBx.Text = "250.5"
            Editor.HoldBackLimTxBx2.Text = "3"
            Assert.Equal(250.5, CDbl(Editor.TempProfile.Rows(1)("TargetSP1")))
            Assert.Equal(3.0, CDbl(Editor.TempProfile.Rows(1)("HoldBackLimitLoop2")))
            Assert.Equal(100.0, CDbl(Editor.TempProfile.Rows(0)("TargetSP1")))

            Editor.InsertBeforeBtn.PerformClick()
            Assert.Equal(3, Editor.TempProfile.Rows.Count)
            Assert.Equal(250.5, CDbl(Editor.TempProfile.Rows(2)("TargetSP1")))
            Editor.DeleteStepBtn.PerformClick()
            Assert.Equal(2, Editor.TempProfile.Rows.Count)
            Assert.Equal(0, Editor.StepLstBx.SelectedIndex)
            Assert.Equal("100", Editor.SP1TxBx.Text)
        Finally
            Editor.Close()
        End Try
    End Sub
End Class
