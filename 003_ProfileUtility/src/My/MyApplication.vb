Imports System.Threading

Namespace My
    Partial Friend Class MyApplication
        Private Sub MyApplication_UnhandledException(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException

            ' Determine if we are executing on the UI thread.
            Dim isUI As Boolean = False

            ' If this check throws, or no form is open, isUI stays False and the application exits
            ' after handling.
            Try
                If (My.Application.OpenForms.Count > 0) Then
                    Dim mainForm As Form = My.Application.OpenForms(0)
                    ' Invoke runs the lambda on the thread that owns the first open form, so its
                    ' id identifies the UI thread.
                    Dim managedThreadId As Integer = CInt(mainForm.Invoke(Function() Thread.CurrentThread.ManagedThreadId))
                    isUI = Thread.CurrentThread.ManagedThreadId = managedThreadId AndAlso
                           Not Thread.CurrentThread.IsThreadPoolThread
                End If
            Catch ex As Exception
                isUI = False
            End Try

            ' Handle the error.
            Dim oStartup As New Global.Profile.Utility.MainStartup
            Call oStartup.MyHandler(sender, e, isUI)

            ' If we were on the UI thread, keep the application running.
            If (isUI) Then e.ExitApplication = False
        End Sub
    End Class
End Namespace
