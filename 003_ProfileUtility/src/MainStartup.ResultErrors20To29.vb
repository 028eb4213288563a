' Routes the ResultError event of each ActiveX control AxMbaxp20 through AxMbaxp29 to the shared
' MbaxpErrorHandler.HandleMbaxpResultError. Each handler passes the event data, its control, its
' current ComError value, a status label, the common ComFilePath and its SetupInfo, then stores
' the awaited result back into the same ComError field. That field therefore carries error state
' from one ResultError event of a control to the next.
Imports System.Runtime
Imports System.Windows.Forms.DataVisualization.Charting
Imports AxMBAXPLib
Imports Microsoft.Office.Interop
Imports MQTTnet
Imports Nancy.TinyIoc
Imports PdfSharp
Imports Profile.Utility.Security.BfrString
Imports MBAXPLib
Imports ProfileSynchro.PdfPrintout
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Xml.Serialization
Imports System
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic
Imports System.Resources

Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Async Sub lets the form's message loop keep running while the handler works, and the
    ''' ComError20 assignment happens only after the returned task completes, resuming on the form's
    ''' synchronization context.
    ''' </summary>
    Private Async Sub AxMbaxp20_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp20.ResultError
        ' The old ComError20 is read when the call starts, so if a second ResultError for this
        ' control arrives before the first await finishes, both calls see the same prior value and
        ' whichever finishes last sets the field.
        ComError20 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp20, ComError20, ComStatusLbl20, ComFilePath, SetupInfo20)
    End Sub
    Private Async Sub AxMbaxp21_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp21.ResultError
        ComError21 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp21, ComError21, ComStatusLbl21, ComFilePath, SetupInfo21)
    End Sub
    Private Async Sub AxMbaxp22_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp22.ResultError
        ComError22 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp22, ComError22, ComStatusLbl22, ComFilePath, SetupInfo22)
    End Sub
    Private Async Sub AxMbaxp23_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp23.ResultError
        ComError23 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp23, ComError23, ComStatusLbl23, ComFilePath, SetupInfo23)
    End Sub
    Private Async Sub AxMbaxp24_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp24.ResultError
        ComError24 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp24, ComError24, ComStatusLbl24, ComFilePath, SetupInfo24)
    End Sub
    Private Async Sub AxMbaxp25_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp25.ResultError
        ComError25 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp25, ComError25, ComStatusLbl25, ComFilePath, SetupInfo25)
    End Sub
    Private Async Sub AxMbaxp26_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp26.ResultError
        ComError26 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp26, ComError26, ComStatusLbl25, ComFilePath, SetupInfo26)
    End Sub
    Private Async Sub AxMbaxp27_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp27.ResultError
        ComError27 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp27, ComError27, ComStatusLbl25, ComFilePath, SetupInfo27)
    End Sub

    Private Async Sub AxMbaxp28_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp28.ResultError
        ComError28 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp28, ComError28, ComStatusLbl25, ComFilePath, SetupInfo28)
    End Sub

    ''' <summary>
    ''' An exception from the awaited handler does not return to the control, because an Async Sub
    ''' gives the caller no task to observe; it is raised on the form's synchronization context
    ''' instead.
    ''' </summary>
    Private Async Sub AxMbaxp29_ResultError(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp29.ResultError
        ComError29 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp29, ComError29, ComStatusLbl25, ComFilePath, SetupInfo29)
    End Sub

End Class
