Imports AxMBAXPLib

Public Class WaitFor
    ''' <summary>
    ''' Each loop pass counts one poll, with no delay between polls, up to MainStartup.TimeoutCount;
    ''' reaching that limit, a non-zero result code or any exception returns False.
    ''' </summary>
    Public Shared Function F4CommOK(ByVal ComPort As AxMBAXPLib.AxMbaxp)
        Dim TimeOut As Integer = 0
        Dim CommOK As Boolean = True
        Dim TaskToBecomplete = ComPort.Timeout

        Try
            While ComPort.IsBusy(0) And TimeOut < (MainStartup.TimeoutCount)
                TimeOut = TimeOut + 1
                If TimeOut = (MainStartup.TimeoutCount) Then CommOK = False
            End While
            If ComPort.GetResult(0) <> 0 Then CommOK = False
        Catch
            CommOK = False
        End Try
        Return CommOK
    End Function
End Class
