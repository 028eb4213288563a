' Handles two menu clicks and one label click on a user control that comes in numbered instances.
' The alarm menu reads the control's own Name, expected to be "ControlMain1" to "ControlMain20",
' to choose one of twenty matching IOpenLoop windows, give it a numbered caption and show it. The
' fast-graph menu shows FastChart whatever the control is named.
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel
Imports MQTTnet.Internal
Imports MQTTnet.Client
Imports MQTTnet
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl

#Region "Open Loop Alarm"
    ''' <summary>
    ''' One handler serves every instance, so the string in Me.Name picks the window. For example,
    ''' an instance named "ControlMain7" sets IOpenLoop7's caption to "Open Loop Detect Alarm 7" and
    ''' shows it. A name matching none of the twenty cases falls through the Select, and no window
    ''' opens.
    ''' </summary>
    Private Sub OpenLoopDetectAlarmsMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OpenLoopDetectAlarmsMenuItem.Click
        Select Case Me.Name
            Case "ControlMain1"
                ' The caption is set before Show on every click, so the window always opens with
                ' the title that carries this instance's number.
                IOpenLoop1.Text = "Open Loop Detect Alarm 1"
                IOpenLoop1.Show()

            Case "ControlMain2"
                IOpenLoop2.Text = "Open Loop Detect Alarm 2"
                IOpenLoop2.Show()

            Case "ControlMain3"
                IOpenLoop3.Text = "Open Loop Detect Alarm 3"
                IOpenLoop3.Show()

            Case "ControlMain4"
                IOpenLoop4.Text = "Open Loop Detect Alarm 4"
                IOpenLoop4.Show()

            Case "ControlMain5"
                IOpenLoop5.Text = "Open Loop Detect Alarm 5"
                IOpenLoop5.Show()

            Case "ControlMain6"
                IOpenLoop6.Text = "Open Loop Detect Alarm 6"
                IOpenLoop6.Show()

            Case "ControlMain7"
                IOpenLoop7.Text = "Open Loop Detect Alarm 7"
                IOpenLoop7.Show()

            Case "ControlMain8"
                IOpenLoop8.Text = "Open Loop Detect Alarm 8"
                IOpenLoop8.Show()

            Case "ControlMain9"
                IOpenLoop9.Text = "Open Loop Detect Alarm 9"
                IOpenLoop9.Show()

            Case "ControlMain10"
                IOpenLoop10.Text = "Open Loop Detect Alarm 10"
                IOpenLoop10.Show()

            Case "ControlMain11"
                IOpenLoop11.Text = "Open Loop Detect Alarm 11"
                IOpenLoop11.Show()

            Case "ControlMain12"
                IOpenLoop12.Text = "Open Loop Detect Alarm 12"
                IOpenLoop12.Show()

            Case "ControlMain13"
                IOpenLoop13.Text = "Open Loop Detect Alarm 13"
                IOpenLoop13.Show()

            Case "ControlMain14"
                IOpenLoop14.Text = "Open Loop Detect Alarm 14"
                IOpenLoop14.Show()

            Case "ControlMain15"
                IOpenLoop15.Text = "Open Loop Detect Alarm 15"
                IOpenLoop15.Show()

            Case "ControlMain16"
                IOpenLoop16.Text = "Open Loop Detect Alarm 16"
                IOpenLoop16.Show()

            Case "ControlMain17"
                IOpenLoop17.Text = "Open Loop Detect Alarm 17"
                IOpenLoop17.Show()

            Case "ControlMain18"
                IOpenLoop18.Text = "Open Loop Detect Alarm 18"
                IOpenLoop18.Show()

            Case "ControlMain19"
                IOpenLoop19.Text = "Open Loop Detect Alarm 19"
                IOpenLoop19.Show()

            Case "ControlMain20"
                IOpenLoop20.Text = "Open Loop Detect Alarm 20"
                IOpenLoop20.Show()
        End Select

    End Sub
#End Region

    ''' <summary>
    ''' The body is empty, so clicking this label has no effect.
    ''' </summary>
    Private Sub CurrentSPLbl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurrentSPLbl1.Click

    End Sub


    ''' <summary>
    ''' Unlike the alarm menu, this does not check Me.Name: every instance shows the same FastChart.
    ''' </summary>
    Private Sub FastGraphMenuItem_Click(sender As Object, e As EventArgs) Handles FastGraphMenuItem.Click

        FastChart.Show()
    End Sub

End Class
