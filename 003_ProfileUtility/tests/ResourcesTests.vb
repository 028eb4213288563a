''' <summary>
''' My.Settings as the program keeps them: the web server port typed into the Web Server window
''' and saved with "Save And Exit" is what a new settings instance reads, as after a restart.
''' "Enable Web Server" stays unticked, so no server is started.
''' </summary>
Public Class ResourcesTests

    <Fact>
    Public Sub WebServerPortIsKeptAfterRestart()
        Dim Before As String = Global.Profile.Utility.My.Settings.Port
        Try
            Using Window As New WebServer
                Window.Show()
                Window.PortTxBx.Text = "8123"
                Window.ExitButton.PerformClick()
            End Using
            Assert.Equal("8123", New Global.Profile.Utility.My.MySettings().Port)
        Finally
            Global.Profile.Utility.My.Settings.Port = Before
            Global.Profile.Utility.My.Settings.Save()
        End Try
    End Sub

End Class
