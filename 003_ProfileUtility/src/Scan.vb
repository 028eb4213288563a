''' <summary>
''' Declares a shared Arrays method taking setup, main form, port and scan input.
''' </summary>
Public Class Scan

        Public Shared Sub Arrays(ByVal SetupInfoTemp As SetupInfo, ByVal ControlMain As Main1, ByVal ComPort As AxMBAXPLib.AxMbaxp, ByVal ScanInput As ScanInput)
    End Sub

End Class
