Imports System.Reflection

''' <summary>
''' The station's soak timer window (Soak Timer > Add Soak Timer): parts count down each second
''' while the process value is within setpoint ± deviation and are called out when their time is up.
''' </summary>
Public Class SoakTimerTests

    ''' <summary>One second of the window's own count.</summary>
    Private Shared Sub Tick(Window As MainForm)
        GetType(MainForm).GetMethod("CountTimer_Tick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Window, {Window.CountTimer, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AddedPartCountsDownWhileInRangeAndIsCalledOutWhenDone()
        Dim Panel As New Main1 With {.Name = "ControlMain1"}
        Panel.AddSoakTimerMenuItem.PerformClick()
        Dim Window As MainForm = Application.OpenForms.OfType(Of MainForm)().Single()
        Try
            Assert.True(Window.Visible)
            Assert.Equal("Soak Timer 1", Window.Text)
            Window.PartTxBx.Text = "P-100"
            Window.OpTxBx.Text = "op1"
            Window.SoakTxBx.Text = "0.1"
            Window.AddPartBtn.PerformClick()
            Assert.Equal("6s", Window.TimerLstVw.Items(0).SubItems(4).Text)

            ' Out of setpoint ± deviation the part holds its time.
            Panel.ovenController.CurrentTemperature = Panel.ovenController.TemperatureSetpoint + Panel.ovenController.TemperatureDeviation + 1
            Tick(Window)
            Assert.Equal("6s", Window.TimerLstVw.Items(0).SubItems(4).Text)
            Assert.Equal("Paused", Window.TimerLstVw.Items(0).SubItems(5).Text)

            Panel.ovenController.CurrentTemperature = Panel.ovenController.TemperatureSetpoint
            For i As Integer = 1 To 5
                Tick(Window)
            Next
            Assert.Equal("1s", Window.TimerLstVw.Items(0).SubItems(4).Text)
            Assert.Empty(Application.OpenForms.OfType(Of NotificationForm)())
            Tick(Window)
            Dim Alert As NotificationForm = Application.OpenForms.OfType(Of NotificationForm)().Single()
            Assert.Equal("P-100", Alert.lblPart.Text)
            Assert.Equal(0, Window.TimerLstVw.Items.Count)
            Alert.Close()
        Finally
            Window.Dispose()
        End Try
    End Sub

End Class
