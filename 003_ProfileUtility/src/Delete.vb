Imports System

''' <summary>
''' Shared routines that remove XML settings files from a fixed Settings subfolder of the
''' machine-wide application data folder. Callers pass a zero-based row index, and each routine maps
''' it to a one-based file name. Nothing here keeps state between calls.
''' </summary>
Public Class Delete
    ''' <summary>
    ''' Deletes the single settings file for one row. RowNum 0 maps to SettingsF4T1.XML and 49 maps
    ''' to SettingsF4T50.XML, so the file number is RowNum + 1. Only 0 to 49 are mapped. Any
    ''' exception from building the path or deleting the file is caught and discarded, so the caller
    ''' gets no sign of whether a file was removed or why not.
    ''' </summary>
    Public Shared Sub F4TFile(ByVal RowNum As Short)
        Try
            Dim SettingsFilePath As String
            Dim FileName As String = ""
            Dim SettingsFolder As String
            ' A RowNum outside 0 to 49, including any negative Short, matches no case and FileName
            ' stays empty. Path.Combine then returns the folder itself, File.Exists returns False
            ' for a directory, and nothing is deleted. Adding rows means extending this Select and
            ' both Selects in F4TDataFile together so the numbering stays aligned.
            Select Case (RowNum)
                Case 0
                    FileName = "SettingsF4T1.XML"
                Case 1
                    FileName = "SettingsF4T2.XML"
                Case 2
                    FileName = "SettingsF4T3.XML"
                Case 3
                    FileName = "SettingsF4T4.XML"
                Case 4
                    FileName = "SettingsF4T5.XML"
                Case 5
                    FileName = "SettingsF4T6.XML"
                Case 6
                    FileName = "SettingsF4T7.XML"
                Case 7
                    FileName = "SettingsF4T8.XML"
                Case 8
                    FileName = "SettingsF4T9.XML"
                Case 9
                    FileName = "SettingsF4T10.XML"
                Case 10
                    FileName = "SettingsF4T11.XML"
                Case 11
                    FileName = "SettingsF4T12.XML"
                Case 12
                    FileName = "SettingsF4T13.XML"
                Case 13
                    FileName = "SettingsF4T14.XML"
                Case 14
                    FileName = "SettingsF4T15.XML"
                Case 15
                    FileName = "SettingsF4T16.XML"
                Case 16
                    FileName = "SettingsF4T17.XML"
                Case 17
                    FileName = "SettingsF4T18.XML"
                Case 18
                    FileName = "SettingsF4T19.XML"
                Case 19
                    FileName = "SettingsF4T20.XML"
                Case 20
                    FileName = "SettingsF4T21.XML"
                Case 21
                    FileName = "SettingsF4T22.XML"
                Case 22
                    FileName = "SettingsF4T23.XML"
                Case 23
                    FileName = "SettingsF4T24.XML"
                Case 24
                    FileName = "SettingsF4T25.XML"
                Case 25
                    FileName = "SettingsF4T26.XML"
                Case 26
                    FileName = "SettingsF4T27.XML"
                Case 27
                    FileName = "SettingsF4T28.XML"
                Case 28
                    FileName = "SettingsF4T29.XML"
                Case 29
                    FileName = "SettingsF4T30.XML"
                Case 30
                    FileName = "SettingsF4T31.XML"
                Case 31
                    FileName = "SettingsF4T32.XML"
                Case 32
                    FileName = "SettingsF4T33.XML"
                Case 33
                    FileName = "SettingsF4T34.XML"
                Case 34
                    FileName = "SettingsF4T35.XML"
                Case 35
                    FileName = "SettingsF4T36.XML"
                Case 36
                    FileName = "SettingsF4T37.XML"
                Case 37
                    FileName = "SettingsF4T38.XML"
                Case 38
                    FileName = "SettingsF4T39.XML"
                Case 39
                    FileName = "SettingsF4T40.XML"
                Case 40
                    FileName = "SettingsF4T41.XML"
                Case 41
                    FileName = "SettingsF4T42.XML"
                Case 42
                    FileName = "SettingsF4T43.XML"
                Case 43
                    FileName = "SettingsF4T44.XML"
                Case 44
                    FileName = "SettingsF4T45.XML"
                Case 45
                    FileName = "SettingsF4T46.XML"
                Case 46
                    FileName = "SettingsF4T47.XML"
                Case 47
                    FileName = "SettingsF4T48.XML"
                Case 48
                    FileName = "SettingsF4T49.XML"
                Case 49
                    FileName = "SettingsF4T50.XML"
            End Select

            ' CommonApplicationData is the folder shared by all users, not the per-user one, so
            ' every account on the machine sees and removes the same files. The subfolder is
            ' joined as a literal containing a backslash, which ties the path to Windows
            ' separators.
            SettingsFolder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            ' Example: RowNum 2 gives the Settings folder plus SettingsF4T3.XML.
            SettingsFilePath = System.IO.Path.Combine(SettingsFolder, FileName)

            ' The check skips files that are not there. It also returns False when the caller
            ' cannot read the path, so such a file is left in place without an error.
            If System.IO.File.Exists(SettingsFilePath) Then
                System.IO.File.Delete(SettingsFilePath)
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes two files for the same row, DataLogSettings(N).XML and then ReportSettings(N).XML,
    ''' where N = RowNum + 1. For example, RowNum 4 removes DataLogSettings5.XML and
    ''' ReportSettings5.XML. Both Selects cover 0 to 49 with the same offset, so the pair always
    ''' refers to the same N.
    ''' </summary>
    Public Shared Sub F4TDataFile(ByVal RowNum As Short)
        Try
            Dim SettingsFilePath As String
            Dim FileName As String = ""
            Dim SettingsFolder As String
            ' As in F4TFile, an unmatched RowNum leaves FileName empty and the first delete
            ' targets nothing.
            Select Case (RowNum)
                Case 0
                    FileName = "DataLogSettings1.XML"
                Case 1
                    FileName = "DataLogSettings2.XML"
                Case 2
                    FileName = "DataLogSettings3.XML"
                Case 3
                    FileName = "DataLogSettings4.XML"
                Case 4
                    FileName = "DataLogSettings5.XML"
                Case 5
                    FileName = "DataLogSettings6.XML"
                Case 6
                    FileName = "DataLogSettings7.XML"
                Case 7
                    FileName = "DataLogSettings8.XML"
                Case 8
                    FileName = "DataLogSettings9.XML"
                Case 9
                    FileName = "DataLogSettings10.XML"
                Case 10
                    FileName = "DataLogSettings11.XML"
                Case 11
                    FileName = "DataLogSettings12.XML"
                Case 12
                    FileName = "DataLogSettings13.XML"
                Case 13
                    FileName = "DataLogSettings14.XML"
                Case 14
                    FileName = "DataLogSettings15.XML"
                Case 15
                    FileName = "DataLogSettings16.XML"
                Case 16
                    FileName = "DataLogSettings17.XML"
                Case 17
                    FileName = "DataLogSettings18.XML"
                Case 18
                    FileName = "DataLogSettings19.XML"
                Case 19
                    FileName = "DataLogSettings20.XML"
                Case 20
                    FileName = "DataLogSettings21.XML"
                Case 21
                    FileName = "DataLogSettings22.XML"
                Case 22
                    FileName = "DataLogSettings23.XML"
                Case 23
                    FileName = "DataLogSettings24.XML"
                Case 24
                    FileName = "DataLogSettings25.XML"
                Case 25
                    FileName = "DataLogSettings26.XML"
                Case 26
                    FileName = "DataLogSettings27.XML"
                Case 27
                    FileName = "DataLogSettings28.XML"
                Case 28
                    FileName = "DataLogSettings29.XML"
                Case 29
                    FileName = "DataLogSettings30.XML"
                Case 30
                    FileName = "DataLogSettings31.XML"
                Case 31
                    FileName = "DataLogSettings32.XML"
                Case 32
                    FileName = "DataLogSettings33.XML"
                Case 33
                    FileName = "DataLogSettings34.XML"
                Case 34
                    FileName = "DataLogSettings35.XML"
                Case 35
                    FileName = "DataLogSettings36.XML"
                Case 36
                    FileName = "DataLogSettings37.XML"
                Case 37
                    FileName = "DataLogSettings38.XML"
                Case 38
                    FileName = "DataLogSettings39.XML"
                Case 39
                    FileName = "DataLogSettings40.XML"
                Case 40
                    FileName = "DataLogSettings41.XML"
                Case 41
                    FileName = "DataLogSettings42.XML"
                Case 42
                    FileName = "DataLogSettings43.XML"
                Case 43
                    FileName = "DataLogSettings44.XML"
                Case 44
                    FileName = "DataLogSettings45.XML"
                Case 45
                    FileName = "DataLogSettings46.XML"
                Case 46
                    FileName = "DataLogSettings47.XML"
                Case 47
                    FileName = "DataLogSettings48.XML"
                Case 48
                    FileName = "DataLogSettings49.XML"
                Case 49
                    FileName = "DataLogSettings50.XML"
            End Select

            ' The folder is computed once here and reused for the second file, so both deletions
            ' always act on the same directory.
            SettingsFolder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            SettingsFilePath = System.IO.Path.Combine(SettingsFolder, FileName)

            ' This inner Try isolates the first deletion. If the data log file cannot be removed,
            ' for example because it is locked or access is denied, the error is discarded here
            ' and execution still reaches the report file. Without this block the outer Catch
            ' would take the failure and the report file would be skipped.
            Try
                If System.IO.File.Exists(SettingsFilePath) Then
                    System.IO.File.Delete(SettingsFilePath)
                End If
            Catch
            End Try

            ' FileName is overwritten for the second file. For an out-of-range RowNum it keeps the
            ' empty value from the first Select, so the second path is again just the folder and
            ' nothing is deleted.
            Select Case (RowNum)
                Case 0
                    FileName = "ReportSettings1.XML"
                Case 1
                    FileName = "ReportSettings2.XML"
                Case 2
                    FileName = "ReportSettings3.XML"
                Case 3
                    FileName = "ReportSettings4.XML"
                Case 4
                    FileName = "ReportSettings5.XML"
                Case 5
                    FileName = "ReportSettings6.XML"
                Case 6
                    FileName = "ReportSettings7.XML"
                Case 7
                    FileName = "ReportSettings8.XML"
                Case 8
                    FileName = "ReportSettings9.XML"
                Case 9
                    FileName = "ReportSettings10.XML"
                Case 10
                    FileName = "ReportSettings11.XML"
                Case 11
                    FileName = "ReportSettings12.XML"
                Case 12
                    FileName = "ReportSettings13.XML"
                Case 13
                    FileName = "ReportSettings14.XML"
                Case 14
                    FileName = "ReportSettings15.XML"
                Case 15
                    FileName = "ReportSettings16.XML"
                Case 16
                    FileName = "ReportSettings17.XML"
                Case 17
                    FileName = "ReportSettings18.XML"
                Case 18
                    FileName = "ReportSettings19.XML"
                Case 19
                    FileName = "ReportSettings20.XML"
                Case 20
                    FileName = "ReportSettings21.XML"
                Case 21
                    FileName = "ReportSettings22.XML"
                Case 22
                    FileName = "ReportSettings23.XML"
                Case 23
                    FileName = "ReportSettings24.XML"
                Case 24
                    FileName = "ReportSettings25.XML"
                Case 25
                    FileName = "ReportSettings26.XML"
                Case 26
                    FileName = "ReportSettings27.XML"
                Case 27
                    FileName = "ReportSettings28.XML"
                Case 28
                    FileName = "ReportSettings29.XML"
                Case 29
                    FileName = "ReportSettings30.XML"
                Case 30
                    FileName = "ReportSettings31.XML"
                Case 31
                    FileName = "ReportSettings32.XML"
                Case 32
                    FileName = "ReportSettings33.XML"
                Case 33
                    FileName = "ReportSettings34.XML"
                Case 34
                    FileName = "ReportSettings35.XML"
                Case 35
                    FileName = "ReportSettings36.XML"
                Case 36
                    FileName = "ReportSettings37.XML"
                Case 37
                    FileName = "ReportSettings38.XML"
                Case 38
                    FileName = "ReportSettings39.XML"
                Case 39
                    FileName = "ReportSettings40.XML"
                Case 40
                    FileName = "ReportSettings41.XML"
                Case 41
                    FileName = "ReportSettings42.XML"
                Case 42
                    FileName = "ReportSettings43.XML"
                Case 43
                    FileName = "ReportSettings44.XML"
                Case 44
                    FileName = "ReportSettings45.XML"
                Case 45
                    FileName = "ReportSettings46.XML"
                Case 46
                    FileName = "ReportSettings47.XML"
                Case 47
                    FileName = "ReportSettings48.XML"
                Case 48
                    FileName = "ReportSettings49.XML"
                Case 49
                    FileName = "ReportSettings50.XML"
            End Select

            ' Only the file name changes; SettingsFolder still holds the value from the first
            ' lookup.
            SettingsFilePath = System.IO.Path.Combine(SettingsFolder, FileName)

            ' A failure here has no inner Try, so it goes to the outer Catch, which ends the
            ' method silently with nothing rethrown.
            If System.IO.File.Exists(SettingsFilePath) Then
                System.IO.File.Delete(SettingsFilePath)
            End If
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Removes the one settings file that is not tied to a row, SettingsF4TM.XML, from the same
    ''' folder. It takes no index and follows the same check-then-delete pattern, discarding all
    ''' errors, so calling it when the file is absent does nothing.
    ''' </summary>
    Public Shared Sub F4TMFile()
        Try
            Dim SettingsFilePath As String
            Dim FileName As String = ""
            Dim SettingsFolder As String


            ' A fixed name means there is no out-of-range case here, unlike the row-based
            ' routines.
            FileName = "SettingsF4TM.XML"

            SettingsFolder = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
            SettingsFilePath = System.IO.Path.Combine(SettingsFolder, FileName)

            If System.IO.File.Exists(SettingsFilePath) Then
                System.IO.File.Delete(SettingsFilePath)
            End If
        Catch
        End Try
    End Sub

End Class
