' Closes the shared MainStartup.mqClient connection if one exists and is connected, blocking until
' DisconnectAsync finishes, then clears the server-enable flags; any error only reaches a message
' box.
Imports MBAXPLib
Imports MQTTnet.Client

Public Class Disconnect
    Public Shared Sub MqttClient()
        Try

            If MainStartup.mqClient IsNot Nothing Then
                If MainStartup.mqClient.IsConnected Then
                    MainStartup.mqClient.DisconnectAsync().ConfigureAwait(False).GetAwaiter().GetResult()
                    ' If DisconnectAsync throws, these flags keep their earlier values.
                    MainStartup.Menus.ServerEnable = False
                    MainStartup.ServerEnableFlag = False
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
