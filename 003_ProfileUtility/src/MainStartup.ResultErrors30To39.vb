
' Routes the ResultError event of ten ActiveX controls, AxMbaxp30 through AxMbaxp39, to the shared
' MbaxpErrorHandler.HandleMbaxpResultError. Each handler passes the event data, its own control,
' and its own ComError and SetupInfo fields, plus the ComStatusLbl25 label and ComFilePath that
' all ten share. The awaited result is written back into that control's ComError field, so each
' field carries its value from one error to the next.
Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form


    Private Async Sub AxMbaxp30_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp30.ResultError
        ' As an Async Sub, this handler sets ComError30 only after the awaited call finishes. If a
        ' second error from the same control arrives in the meantime, both calls start from the
        ' same prior value, and the value kept is whichever call finishes last.
        ComError30 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp30, ComError30, ComStatusLbl25, ComFilePath, SetupInfo30)
    End Sub


    Private Async Sub AxMbaxp31_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp31.ResultError
        ' Same pattern as the AxMbaxp30 handler, with the index changed in the control, ComError
        ' and SetupInfo arguments and in the target field.
        ComError31 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp31, ComError31, ComStatusLbl25, ComFilePath, SetupInfo31)
    End Sub


    Private Async Sub AxMbaxp32_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp32.ResultError
        ComError32 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp32, ComError32, ComStatusLbl25, ComFilePath, SetupInfo32)
    End Sub


    Private Async Sub AxMbaxp33_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp33.ResultError
        ComError33 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp33, ComError33, ComStatusLbl25, ComFilePath, SetupInfo33)
    End Sub


    Private Async Sub AxMbaxp34_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp34.ResultError
        ComError34 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp34, ComError34, ComStatusLbl25, ComFilePath, SetupInfo34)
    End Sub


    Private Async Sub AxMbaxp35_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp35.ResultError
        ComError35 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp35, ComError35, ComStatusLbl25, ComFilePath, SetupInfo35)
    End Sub


    Private Async Sub AxMbaxp36_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp36.ResultError
        ComError36 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp36, ComError36, ComStatusLbl25, ComFilePath, SetupInfo36)
    End Sub


    Private Async Sub AxMbaxp37_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp37.ResultError
        ComError37 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp37, ComError37, ComStatusLbl25, ComFilePath, SetupInfo37)
    End Sub


    Private Async Sub AxMbaxp38_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp38.ResultError
        ComError38 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp38, ComError38, ComStatusLbl25, ComFilePath, SetupInfo38)
    End Sub


    Private Async Sub AxMbaxp39_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp39.ResultError
        ' A new handler must change all four indexes together; a mismatch writes one control's
        ' result into another control's field.
        ComError39 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp39, ComError39, ComStatusLbl25, ComFilePath, SetupInfo39)
    End Sub

End Class
