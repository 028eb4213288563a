Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Raised by the first Modbus control when a request fails. The handler holds no logic of its
    ''' own. It hands channel 1's control, error flag, status label and setup, plus the ComFilePath
    ''' that every handler here shares, to MbaxpErrorHandler, which returns the new flag.
    ''' </summary>
    Private Async Sub AxMbaxp1_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp1.ResultError
        ' If the awaited call throws, the assignment never runs, and ComError1 keeps the value it
        ' had before the error event.
        ComError1 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp1, ComError1, ComStatusLbl1, ComFilePath, SetupInfo1)
    End Sub

    ''' <summary>
    ''' Channel 2 mirrors channel 1 with every argument renumbered. The sender parameter is never
    ''' read, so the channel is known only from which handler the event reaches.
    ''' </summary>
    Private Async Sub AxMbaxp2_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp2.ResultError
        ' Two failures on channel 2 in quick succession each read ComError2 before either call
        ' finishes. The value that stays is the one from whichever call completes last.
        ComError2 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp2, ComError2, ComStatusLbl2, ComFilePath, SetupInfo2)
    End Sub

    Private Async Sub AxMbaxp3_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp3.ResultError
        ' ComFilePath is the one argument common to every handler here, so a change to it affects
        ' the error handling of all channels at once.
        ComError3 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp3, ComError3, ComStatusLbl3, ComFilePath, SetupInfo3)
    End Sub

    Private Async Sub AxMbaxp4_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp4.ResultError
        ComError4 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp4, ComError4, ComStatusLbl4, ComFilePath, SetupInfo4)
    End Sub

    Private Async Sub AxMbaxp5_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp5.ResultError
        ' An error on AxMbaxp5 must update ComError5 and ComStatusLbl5. Passing ComStatusLbl4 here
        ' instead would report channel 5's failure on channel 4's label.
        ComError5 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp5, ComError5, ComStatusLbl5, ComFilePath, SetupInfo5)
    End Sub

    Private Async Sub AxMbaxp6_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp6.ResultError
        ComError6 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp6, ComError6, ComStatusLbl6, ComFilePath, SetupInfo6)
    End Sub

    Private Async Sub AxMbaxp7_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp7.ResultError
        ComError7 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp7, ComError7, ComStatusLbl7, ComFilePath, SetupInfo7)
    End Sub

    Private Async Sub AxMbaxp8_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp8.ResultError
        ComError8 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp8, ComError8, ComStatusLbl8, ComFilePath, SetupInfo8)
    End Sub

    Private Async Sub AxMbaxp9_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp9.ResultError
        ComError9 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp9, ComError9, ComStatusLbl9, ComFilePath, SetupInfo9)
    End Sub

    ''' <summary>
    ''' Event handlers wired with Handles must be Subs, so this is Async Sub rather than a Function.
    ''' The continuation after Await resumes on the form's UI thread, so the flag is stored there.
    ''' </summary>
    Private Async Sub AxMbaxp10_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp10.ResultError
        ' Every argument must belong to channel 10. A mismatched control, flag, label or setup
        ' would change another channel's state. ComError10 keeps its old value until the Await
        ' completes, and is then replaced by the returned flag.
        ComError10 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp10, ComError10, ComStatusLbl10, ComFilePath, SetupInfo10)
    End Sub

    ''' <summary>
    ''' Same pattern for the other channels. Keep each channel's numbers matched across all
    ''' arguments and the assigned flag.
    ''' </summary>
    Private Async Sub AxMbaxp11_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp11.ResultError
        ' From channel 10 on, the suffixes have two digits, but the argument order stays the same:
        ' event, control, flag, label, path, setup.
        ComError11 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp11, ComError11, ComStatusLbl11, ComFilePath, SetupInfo11)
    End Sub

    Private Async Sub AxMbaxp12_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp12.ResultError
        ComError12 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp12, ComError12, ComStatusLbl12, ComFilePath, SetupInfo12)
    End Sub

    Private Async Sub AxMbaxp13_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp13.ResultError
        ' The serial ResultOk handler also writes ComStatusLbl13 and ComError13. It sets the label
        ' to Serial OK and clears the flag, so what they show depends on which of the two handlers
        ' ran last.
        ComError13 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp13, ComError13, ComStatusLbl13, ComFilePath, SetupInfo13)
    End Sub

    Private Async Sub AxMbaxp14_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp14.ResultError
        ComError14 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp14, ComError14, ComStatusLbl14, ComFilePath, SetupInfo14)
    End Sub

    Private Async Sub AxMbaxp15_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp15.ResultError
        ComError15 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp15, ComError15, ComStatusLbl15, ComFilePath, SetupInfo15)
    End Sub

    Private Async Sub AxMbaxp16_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp16.ResultError
        ComError16 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp16, ComError16, ComStatusLbl16, ComFilePath, SetupInfo16)
    End Sub

    Private Async Sub AxMbaxp17_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp17.ResultError
        ComError17 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp17, ComError17, ComStatusLbl17, ComFilePath, SetupInfo17)
    End Sub

    Private Async Sub AxMbaxp18_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp18.ResultError
        ComError18 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp18, ComError18, ComStatusLbl18, ComFilePath, SetupInfo18)
    End Sub

    Private Async Sub AxMbaxp19_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp19.ResultError
        ' Each handler in this range passes the status label whose number matches its control, and
        ' channel 19 is the last of them.
        ComError19 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp19, ComError19, ComStatusLbl19, ComFilePath, SetupInfo19)
    End Sub

End Class
