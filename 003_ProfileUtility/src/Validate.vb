Imports System.IO


Public Class Validate

    ''' <summary>
    ''' Checks the first 50 ComPortArray entries against per-port settings files in the common
    ''' application data folder; a non-zero port without a file is reset to 0, and True is returned
    ''' if any entry changed.
    ''' </summary>
    Public Shared Function ComArray(ByRef SetupInfoTemp As SetupInfo) As Boolean
        Dim FileName As String
        Dim FilePath As String
        Dim COMValueChanged As Boolean = False
        Dim m As Integer

        FilePath = Path.Combine(Environment.
             GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")

        For m = 0 To 49

            FileName = FilePath & "\SettingsF4T" & SetupInfoTemp.ComPortArray(m).ToString() & ".XML"

            If Not File.Exists(FileName) Then
                If (SetupInfoTemp.ComPortArray(m) <> 0) Then
                    SetupInfoTemp.ComPortArray(m) = 0
                    COMValueChanged = True

                Else
                    ' A missing file for port 0 ends the scan, so zero marks the end of the list.
                    Exit For

                End If

            End If
        Next
        Return COMValueChanged

    End Function

End Class
