' Routes ResultError events from eleven MBAXP ActiveX controls to the shared
' MbaxpErrorHandler.HandleMbaxpResultError. Each handler passes its own control, its current
' ComError value and its SetupInfo. It then stores the awaited result back into that same ComError
' field, so the field carries error state from one event to the next. All handlers report through
' ComStatusLbl25 and ComFilePath. The serial control differs: it picks its SetupInfo at run time
' from whichever controller LastSerialComs names.
Imports System.IO           'StreamWriter, StreamReader, File, Directory
Imports System.Runtime.InteropServices 'Marshal class has methods for managing memory
Imports System.Threading.Thread
Imports System.Net            'FTP
Imports System.Net.Mail       'Email
Imports System.Text           'StringBuilder, Coding
Imports System.Xml            'XmlElement

Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

#Region "***** LOCAL MBAXP VARIABLES *****"

    ''' <summary>
    ''' Async Sub lets the event dispatch return at the first Await. ComError40 is only updated once
    ''' the handler's task finishes, so a second error arriving before then would be handled with
    ''' the old value.
    ''' </summary>
    Private Async Sub AxMbaxp40_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp40.ResultError

        ComError40 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp40, ComError40, ComStatusLbl25, ComFilePath, SetupInfo40)

    End Sub

    ''' <summary>
    ''' Same pattern as the handler for 40; only the control, ComError41 and SetupInfo41 differ, and
    ''' these three must stay matched when copying a handler.
    ''' </summary>
    Private Async Sub AxMbaxp41_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp41.ResultError

        ComError41 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp41, ComError41, ComStatusLbl25, ComFilePath, SetupInfo41)

    End Sub

    Private Async Sub AxMbaxp42_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp42.ResultError

        ComError42 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp42, ComError42, ComStatusLbl25, ComFilePath, SetupInfo42)

    End Sub

    Private Async Sub AxMbaxp43_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp43.ResultError

        ComError43 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp43, ComError43, ComStatusLbl25, ComFilePath, SetupInfo43)

    End Sub

    Private Async Sub AxMbaxp44_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp44.ResultError

        ComError44 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp44, ComError44, ComStatusLbl25, ComFilePath, SetupInfo44)

    End Sub

    Private Async Sub AxMbaxp45_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp45.ResultError

        ComError45 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp45, ComError45, ComStatusLbl25, ComFilePath, SetupInfo45)

    End Sub

    Private Async Sub AxMbaxp46_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp46.ResultError

        ComError46 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp46, ComError46, ComStatusLbl25, ComFilePath, SetupInfo46)

    End Sub

    Private Async Sub AxMbaxp47_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp47.ResultError

        ComError47 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp47, ComError47, ComStatusLbl25, ComFilePath, SetupInfo47)

    End Sub

    Private Async Sub AxMbaxp48_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp48.ResultError

        ComError48 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp48, ComError48, ComStatusLbl25, ComFilePath, SetupInfo48)

    End Sub

    Private Async Sub AxMbaxp49_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp49.ResultError

        ComError49 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp49, ComError49, ComStatusLbl25, ComFilePath, SetupInfo49)

    End Sub

    Private Async Sub AxMbaxp50_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp50.ResultError

        ComError50 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp50, ComError50, ComStatusLbl25, ComFilePath, SetupInfo50)

    End Sub

    ''' <summary>
    ''' The serial link polls one controller at a time, so the error belongs to the controller
    ''' LastSerialComs points at.
    ''' </summary>
    Private Async Sub AxMbaxp51Serial_ResultError(ByVal sender As Object, ByVal e As AxMBAXPLib._DMbaxpEvents_ResultErrorEvent) Handles AxMbaxp51Serial.ResultError

        ' Builds a field name from LastSerialComs (for example 7 gives SetupInfo7) and reads that
        ' field by reflection. GetField without binding flags finds only Public fields, and
        ' GetValue(Nothing) needs the field to be Shared. If no such field exists, the ?. operator
        ' yields Nothing and SerialSetup is passed on as Nothing.
        Dim SerialSetup As SetupInfo = CType(GetType(MainStartup).GetField("SetupInfo" & LastSerialComs)?.GetValue(Nothing), SetupInfo)
        ' ComError51 holds the state of the serial link as a whole, not of one controller, since
        ' every controller polled over the serial link shares it.
        ComError51 = Await MbaxpErrorHandler.HandleMbaxpResultError(e, AxMbaxp51Serial, ComError51, ComStatusLbl25, ComFilePath, SerialSetup)

    End Sub

#End Region '***** LOCAL MBAXP VARIABLES *****

End Class
