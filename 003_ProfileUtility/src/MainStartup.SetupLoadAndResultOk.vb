Imports System.IO
Imports AxMBAXPLib

Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns a dump error code into short text for display. The codes are Windows HRESULTs read as
    ''' signed 32-bit integers, so the high bit makes them negative. For example, 0x80070005 is
    ''' 2147942405 unsigned, and 2147942405 - 4294967296 = -2147024891.
    ''' </summary>
    Private Function GetDumpErrorMeaning(ByVal errorCode As Integer) As String
        ' The result depends only on errorCode and reads or writes no form state, so any handler
        ' can call it. Every branch below assigns errorMeaning, so it is never returned
        ' unassigned.
        Dim errorMeaning As String

        ' Only these five exact values are recognised. Any other code, including 0 and positive
        ' values, falls through to "Unknown error".
        Select Case errorCode
            ' A new code must be written in the same signed decimal form. Pasting a hex literal
            ' such as &H80070005 without the & suffix gives a Long that never equals the Integer
            ' being tested.
            Case -2147467259
                ' Traced: -2147467259 + 4294967296 = 2147500037, which is 0x80004005. Its upper
                ' word is 0x8000, while the four codes below all have 0x8007.
                errorMeaning = "General failure"
            Case -2147024891
                ' Traced: this is the 0x80070005 value worked through in the summary. Only its low
                ' word, 5, differs from File not found (low word 2) and Handle invalid (low word
                ' 6).
                errorMeaning = "Access denied"
            Case -2147024894
                ' Traced: 4294967296 - 2147024894 = 2147942402, which is 0x80070002, so the low
                ' word is 2. It sits exactly four below Handle invalid, -2147024890.
                errorMeaning = "File not found"
            Case -2147024890
                ' Traced: -2147024890 + 4294967296 = 2147942406, which is 0x80070006. It is one
                ' above Access denied (-2147024891), so a one-digit slip when editing would swap
                ' the two labels.
                errorMeaning = "Handle invalid"
            ' Select Case stops at the first Case that matches. If a value were ever listed twice,
            ' only the earlier label would be returned and the later Case could never run.
            Case -2147024809
                ' Traced: -2147024809 + 4294967296 = 2147942487, which is 0x80070057. Its low
                ' word, 87, is the largest of the four 0x8007 codes.
                errorMeaning = "Invalid parameter"
            ' Ensures the function always returns a non-empty string, so callers can print the
            ' result without checking it.
            Case Else
                ' The returned text does not include the number itself. A caller that needs to
                ' show which unrecognised code occurred must format errorCode on its own.
                errorMeaning = "Unknown error"
        End Select

        ' There is only one exit point. For any Integer input the function only compares, assigns
        ' and returns, so it has no side effects and does not throw.
        Return errorMeaning
    End Function

    ''' <summary>
    ''' Loads saved setup and data-logging settings for stations 1 to 50 from folderPath. Each
    ''' station has two optional files, SettingsF4T&lt;n&gt;.XML and DataLogSettings&lt;n&gt;.XML.
    ''' With folderPath "C:\Cfg" and n = 7, the paths tested are "C:\Cfg\SettingsF4T7.XML" and
    ''' "C:\Cfg\DataLogSettings7.XML". A missing file is skipped, and that station's field keeps
    ''' whatever value it already had.
    ''' </summary>
    Private Sub InitSetupInfoData(folderPath As String)
        ' The upper bound must equal the highest Case below. The Select has no Case Else, so
        ' raising the bound without adding a Case and its numbered fields loads nothing for the
        ' new numbers.
        For i As Integer = 1 To 50
            ' Each Case wires station n to fields with the same suffix (SetupInfo<n> and
            ' DataLogSettings<n>) and to the literal file name "DataLogSettings<n>.XML". All three
            ' must agree when a Case is copied, or one station's file lands in another station's
            ' field.
            Select Case i
                ' The loop and the Select together run each Case exactly once per call, in
                ' ascending order. Station 1 is fully handled, setup first and then data-log,
                ' before station 2 is touched. With two checks per station, one call makes 100
                ' File.Exists probes.
                Case 1
                    ' File.Exists returns False rather than throwing for an empty or invalid path
                    ' and for a file the process cannot read. An unreadable file is therefore
                    ' treated the same as a missing one.
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        ' The station number is passed as text, so station 7 is passed as "7".
                        ' Nothing here catches exceptions: a failure in this call ends the loop,
                        ' and stations with higher numbers are not loaded.
                        InitSetup.Info(SetupInfo1, i.ToString())
                    End If
                    ' Independent of the setup check above. A station can end up with setup but no
                    ' data-log settings, or the other way round.
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' Readfile is given only the file name, while the existence test uses the
                        ' full folderPath. DirectCast throws InvalidCastException if the returned
                        ' object is not a DataLogSettings. A Nothing result passes through and
                        ' replaces the current field value.
                        DataLogSettings1 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings1, "DataLogSettings1.XML"), DataLogSettings)
                    End If
                ' Inside each Case, i equals the Case number, so i.ToString() here gives "2" and
                ' the tested name matches the literal "DataLogSettings2.XML" passed to Readfile.
                ' That literal is typed by hand, so it is the part most easily left wrong after
                ' copying a Case.
                Case 2
                    ' A backslash is always inserted, so a folderPath that already ends in one
                    ' gives a doubled separator: "C:\Cfg\" becomes "C:\Cfg\\SettingsF4T2.XML". If
                    ' folderPath is Nothing, VB string concatenation treats it as empty and the
                    ' test becomes "\SettingsF4T2.XML".
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        ' This method never assigns SetupInfo2 itself; anything that happens to it
                        ' happens inside InitSetup.Info. DataLogSettings2 below is different,
                        ' because it is overwritten with Readfile's return value.
                        InitSetup.Info(SetupInfo2, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' The current DataLogSettings2 value is passed in as the first argument,
                        ' and the cast result is stored back into the same field. The field
                        ' changes only when the file exists.
                        DataLogSettings2 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings2, "DataLogSettings2.XML"), DataLogSettings)
                    End If
                ' No Case reads a field that another Case writes. Each station's outcome therefore
                ' depends only on its own two files and the two calls made for it.
                Case 3
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo3, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' If Readfile throws here, station 3's setup call above has already run,
                        ' DataLogSettings3 keeps its old value, and stations 4 to 50 are not
                        ' reached.
                        DataLogSettings3 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings3, "DataLogSettings3.XML"), DataLogSettings)
                    End If
                ' A station's two files are optional and independent of each other. Of the four
                ' possible combinations, both calls are made only when both files are present.
                Case 4
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo4, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings4 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings4, "DataLogSettings4.XML"), DataLogSettings)
                    End If
                ' An empty or absent folder makes every probe return False. The method then
                ' returns normally with all 50 stations' fields untouched.
                Case 5
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo5, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings5 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings5, "DataLogSettings5.XML"), DataLogSettings)
                    End If
                ' The Case bodies are identical except for the station number. Any change to the
                ' pattern must be made in all 50 Cases, or stations will start to behave
                ' differently.
                Case 6
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo6, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings6 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings6, "DataLogSettings6.XML"), DataLogSettings)
                    End If
                Case 7
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo7, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings7 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings7, "DataLogSettings7.XML"), DataLogSettings)
                    End If
                ' File.Exists is called again for each station. Files added to or removed from the
                ' folder while the loop runs affect only the stations not yet reached.
                Case 8
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo8, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings8 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings8, "DataLogSettings8.XML"), DataLogSettings)
                    End If
                ' This is the last single-digit station. Every Case from 10 onward builds
                ' two-digit names.
                Case 9
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo9, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings9 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings9, "DataLogSettings9.XML"), DataLogSettings)
                    End If
                ' From here the station number has two digits, so i = 10 gives
                ' "SettingsF4T10.XML". File.Exists compares whole names, so station 1's test for
                ' "SettingsF4T1.XML" never matches this file.
                Case 10
                    ' Int32.ToString() uses the general format with no group separator. The
                    ' numbers 1 to 50 therefore always render as plain digits, whatever the
                    ' current culture.
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo10, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' The literal "DataLogSettings10.XML" must keep both digits. Dropping one
                        ' would make station 10 read a file whose name has station 1's number.
                        DataLogSettings10 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings10, "DataLogSettings10.XML"), DataLogSettings)
                    End If
                Case 11
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo11, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings11 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings11, "DataLogSettings11.XML"), DataLogSettings)
                    End If
                ' Worked example: folderPath "C:\Cfg" with i = 12 gives "C:\Cfg\SettingsF4T12.XML"
                ' for the setup test and "C:\Cfg\DataLogSettings12.XML" for the data-log test.
                Case 12
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo12, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings12 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings12, "DataLogSettings12.XML"), DataLogSettings)
                    End If
                Case 13
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo13, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings13 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings13, "DataLogSettings13.XML"), DataLogSettings)
                    End If
                Case 14
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo14, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings14 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings14, "DataLogSettings14.XML"), DataLogSettings)
                    End If
                ' This method touches only the numbered SetupInfo and DataLogSettings fields. It
                ' does not touch any serial port state used by the ResultOk handlers further down.
                Case 15
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo15, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings15 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings15, "DataLogSettings15.XML"), DataLogSettings)
                    End If
                Case 16
                    ' InitSetup.Info is called at most once per iteration. Over a whole call it
                    ' therefore runs between 0 and 50 times, once for each SetupInfo file found.
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo16, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings16 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings16, "DataLogSettings16.XML"), DataLogSettings)
                    End If
                Case 17
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo17, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings17 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings17, "DataLogSettings17.XML"), DataLogSettings)
                    End If
                Case 18
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo18, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings18 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings18, "DataLogSettings18.XML"), DataLogSettings)
                    End If
                Case 19
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo19, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings19 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings19, "DataLogSettings19.XML"), DataLogSettings)
                    End If
                Case 20
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo20, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' The field name appears twice on this line, once as the argument and once
                        ' as the assignment target. Both must carry the same number, 20, or one
                        ' station's settings are read in and stored under another station.
                        DataLogSettings20 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings20, "DataLogSettings20.XML"), DataLogSettings)
                    End If
                Case 21
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo21, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings21 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings21, "DataLogSettings21.XML"), DataLogSettings)
                    End If
                Case 22
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo22, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings22 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings22, "DataLogSettings22.XML"), DataLogSettings)
                    End If
                Case 23
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo23, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings23 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings23, "DataLogSettings23.XML"), DataLogSettings)
                    End If
                Case 24
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo24, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings24 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings24, "DataLogSettings24.XML"), DataLogSettings)
                    End If
                ' This is the halfway point. Stations 1 to 24 are done when this Case runs, so an
                ' exception from here on leaves the lower stations loaded and the rest unchanged.
                Case 25
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo25, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings25 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings25, "DataLogSettings25.XML"), DataLogSettings)
                    End If
                Case 26
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo26, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings26 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings26, "DataLogSettings26.XML"), DataLogSettings)
                    End If
                Case 27
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo27, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings27 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings27, "DataLogSettings27.XML"), DataLogSettings)
                    End If
                ' The Select has no Case Else. If the loop bound were lowered below 50, the higher
                ' Cases would simply never be reached, and nothing would report it.
                Case 28
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo28, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings28 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings28, "DataLogSettings28.XML"), DataLogSettings)
                    End If
                Case 29
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo29, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings29 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings29, "DataLogSettings29.XML"), DataLogSettings)
                    End If
                Case 30
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo30, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings30 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings30, "DataLogSettings30.XML"), DataLogSettings)
                    End If
                Case 31
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo31, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings31 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings31, "DataLogSettings31.XML"), DataLogSettings)
                    End If
                ' Calling this method a second time repeats every probe. A station whose file has
                ' since been removed keeps whatever the first call loaded.
                Case 32
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo32, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings32 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings32, "DataLogSettings32.XML"), DataLogSettings)
                    End If
                Case 33
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo33, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings33 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings33, "DataLogSettings33.XML"), DataLogSettings)
                    End If
                Case 34
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo34, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings34 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings34, "DataLogSettings34.XML"), DataLogSettings)
                    End If
                Case 35
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo35, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings35 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings35, "DataLogSettings35.XML"), DataLogSettings)
                    End If
                Case 36
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo36, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings36 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings36, "DataLogSettings36.XML"), DataLogSettings)
                    End If
                ' A file for station 37 is still loaded when station 36 has none. The loop never
                ' stops early at a gap in the numbering.
                Case 37
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo37, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings37 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings37, "DataLogSettings37.XML"), DataLogSettings)
                    End If
                Case 38
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo38, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings38 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings38, "DataLogSettings38.XML"), DataLogSettings)
                    End If
                Case 39
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo39, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings39 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings39, "DataLogSettings39.XML"), DataLogSettings)
                    End If
                ' For i = 40 the names are "SettingsF4T40.XML" and "DataLogSettings40.XML". The
                ' Case number, both field suffixes and the literal must all read 40.
                Case 40
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo40, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings40 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings40, "DataLogSettings40.XML"), DataLogSettings)
                    End If
                Case 41
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo41, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings41 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings41, "DataLogSettings41.XML"), DataLogSettings)
                    End If
                ' Matching is done on the integer i, not on the names in the folder. An extra file
                ' such as "SettingsF4T42a.XML" is therefore never tested.
                Case 42
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo42, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings42 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings42, "DataLogSettings42.XML"), DataLogSettings)
                    End If
                Case 43
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo43, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings43 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings43, "DataLogSettings43.XML"), DataLogSettings)
                    End If
                Case 44
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo44, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings44 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings44, "DataLogSettings44.XML"), DataLogSettings)
                    End If
                Case 45
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo45, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings45 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings45, "DataLogSettings45.XML"), DataLogSettings)
                    End If
                ' Every station is probed with the same folderPath; there is no separate folder
                ' per station.
                Case 46
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo46, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings46 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings46, "DataLogSettings46.XML"), DataLogSettings)
                    End If
                Case 47
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo47, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings47 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings47, "DataLogSettings47.XML"), DataLogSettings)
                    End If
                Case 48
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo48, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings48 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings48, "DataLogSettings48.XML"), DataLogSettings)
                    End If
                ' This is the second to last station; only Case 50 remains, matching the loop's
                ' upper bound.
                Case 49
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        InitSetup.Info(SetupInfo49, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        DataLogSettings49 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings49, "DataLogSettings49.XML"), DataLogSettings)
                    End If
                ' Last station. Keep it in step with the loop bound above.
                Case 50
                    ' For i = 50 the tested names are "SettingsF4T50.XML" and
                    ' "DataLogSettings50.XML". No later iteration runs, so a file numbered 51 in
                    ' the folder is never looked at.
                    If File.Exists(folderPath + "\SettingsF4T" + i.ToString() + ".XML") Then
                        ' After this call, only the data-log check for station 50 remains before
                        ' the method returns.
                        InitSetup.Info(SetupInfo50, i.ToString())
                    End If
                    If File.Exists(folderPath + "\DataLogSettings" + i.ToString() + ".XML") Then
                        ' When this statement finishes, i becomes 51, the For ends and the method
                        ' returns. It gives no result saying which stations were found.
                        DataLogSettings50 = DirectCast(GetDataLogSettings.Readfile(DataLogSettings50, "DataLogSettings50.XML"), DataLogSettings)
                    End If
            End Select
        Next
    End Sub

#Region "Serial Ports:"
    ''' <summary>
    ''' Passes a completed read on port 1 to CommOK.Values. TryEnter does not wait: if another
    ''' thread holds locObj1, this result is dropped, not queued. Monitor is re-entrant, so a nested
    ''' event on the thread that already holds the lock still gets in.
    ''' </summary>
    Private Sub AxMbaxp1_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp1.ResultOk
        ' Exit is inside the If, so it runs only after TryEnter succeeded. Calling Monitor.Exit
        ' without owning the lock throws SynchronizationLockException.
        If System.Threading.Monitor.TryEnter(locObj1) Then
            ' From here until Finally this thread holds locObj1, so only one thread at a time runs
            ' CommOK.Values for port 1. A result arriving meanwhile on another thread returns at
            ' once without calling it.
            Try
                ' The argument order follows CommOK.Values: control, error state, last
                ' communication, port array, finished flag, event args, profile time, handle.
                ' Every argument must carry this port's number (1). Mixing in another port's field
                ' lets the two ports share state.
                CommOK.Values(AxMbaxp1, ComError1, LastSerialComs1, ComPortArray1, SerialComsFinished1, e, ProfileTime1, Ehandle1)
            Finally
                ' Runs even when CommOK.Values throws, so the lock is never left held and later
                ' results on this port are not silently skipped.
                System.Threading.Monitor.Exit(locObj1)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Port 2 uses a blocking Enter, unlike ports 1 and 3. A second result waits for the first to
    ''' finish rather than being dropped.
    ''' </summary>
    Private Sub AxMbaxp2_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp2.ResultOk
        ' Enter is placed before Try on purpose. If Enter itself fails, the Finally does not run,
        ' and Exit is never called on a lock this thread does not own.
        System.Threading.Monitor.Enter(locObj2)
        ' The lock is held for the whole CommOK.Values call. A slow call therefore delays every
        ' later port 2 result by the same amount, and nothing limits how long that wait can be.
        Try
            ' All arguments carry suffix 2; see the order noted for port 1.
            CommOK.Values(AxMbaxp2, ComError2, LastSerialComs2, ComPortArray2, SerialComsFinished2, e, ProfileTime2, Ehandle2)
        Finally
            ' Monitor counts entries, so each Enter above must be matched by exactly one Exit
            ' here. Without that match, locObj2 would stay held and every later port 2 result
            ' would block.
            System.Threading.Monitor.Exit(locObj2)
        End Try
    End Sub

    ''' <summary>
    ''' Same drop-if-busy behaviour as port 1, guarded by its own locObj3. Results on port 3 never
    ''' wait on port 1's lock.
    ''' </summary>
    Private Sub AxMbaxp3_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp3.ResultOk
        ' Exit below runs only when this TryEnter returned True.
        If System.Threading.Monitor.TryEnter(locObj3) Then
            ' This point is reached only when TryEnter succeeded. Until Finally, no other thread
            ' runs CommOK.Values for port 3.
            Try
                ' All arguments carry suffix 3, and e is passed on unchanged.
                CommOK.Values(AxMbaxp3, ComError3, LastSerialComs3, ComPortArray3, SerialComsFinished3, e, ProfileTime3, Ehandle3)
            Finally
                ' locObj3 is released even when CommOK.Values throws. One failure therefore does
                ' not make every later port 3 result fail the TryEnter test.
                System.Threading.Monitor.Exit(locObj3)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same blocking behaviour as port 2, guarded by its own locObj4. A busy port 4 holds up only
    ''' port 4 results.
    ''' </summary>
    Private Sub AxMbaxp4_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp4.ResultOk
        ' Enter stays outside Try for the same reason as port 2.
        System.Threading.Monitor.Enter(locObj4)
        ' This is reached after the blocking Enter, so this thread owns locObj4 for the whole
        ' call.
        Try
            ' All arguments carry suffix 4 and follow the same order as for port 1.
            CommOK.Values(AxMbaxp4, ComError4, LastSerialComs4, ComPortArray4, SerialComsFinished4, e, ProfileTime4, Ehandle4)
        Finally
            ' This Exit pairs one-to-one with the Enter above. Without it, locObj4 would stay held
            ' and the next port 4 result would wait forever.
            System.Threading.Monitor.Exit(locObj4)
        End Try
    End Sub

    ''' <summary>
    ''' Ports 5 to 11 take no lock, so results on the same port are not serialised here.
    ''' CommOK.Values is entered directly each time.
    ''' </summary>
    Private Sub AxMbaxp5_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp5.ResultOk
        ' All arguments carry suffix 5. Each handler in this region must use only its own port's
        ' numbered fields.
        CommOK.Values(AxMbaxp5, ComError5, LastSerialComs5, ComPortArray5, SerialComsFinished5, e, ProfileTime5, Ehandle5)
    End Sub

    ''' <summary>
    ''' Ports 6 to 11 repeat port 5's unlocked pattern. Nothing in these handlers stops two results
    ''' for the same port from running CommOK.Values at the same time if they are raised on
    ''' different threads.
    ''' </summary>
    Private Sub AxMbaxp6_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp6.ResultOk
        ' Suffix 6 throughout. A copy-paste slip here would send port 6 results into another
        ' port's state.
        CommOK.Values(AxMbaxp6, ComError6, LastSerialComs6, ComPortArray6, SerialComsFinished6, e, ProfileTime6, Ehandle6)
    End Sub

    ''' <summary>
    ''' The Handles clause is what ties this Sub to AxMbaxp7's ResultOk event. It requires AxMbaxp7
    ''' to be declared WithEvents, and renaming the control means updating this clause.
    ''' </summary>
    Private Sub AxMbaxp7_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp7.ResultOk
        ' Suffix 7 throughout.
        CommOK.Values(AxMbaxp7, ComError7, LastSerialComs7, ComPortArray7, SerialComsFinished7, e, ProfileTime7, Ehandle7)
    End Sub

    Private Sub AxMbaxp8_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp8.ResultOk
        ' Suffix 8 throughout.
        CommOK.Values(AxMbaxp8, ComError8, LastSerialComs8, ComPortArray8, SerialComsFinished8, e, ProfileTime8, Ehandle8)
    End Sub

    ''' <summary>
    ''' The event wiring does not use the handler's name. Only the Handles clause decides which
    ''' control's event reaches which Sub.
    ''' </summary>
    Private Sub AxMbaxp9_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp9.ResultOk
        ' Suffix 9 throughout.
        CommOK.Values(AxMbaxp9, ComError9, LastSerialComs9, ComPortArray9, SerialComsFinished9, e, ProfileTime9, Ehandle9)
    End Sub

    Private Sub AxMbaxp10_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp10.ResultOk
        ' Suffix 10 throughout.
        CommOK.Values(AxMbaxp10, ComError10, LastSerialComs10, ComPortArray10, SerialComsFinished10, e, ProfileTime10, Ehandle10)
    End Sub

    Private Sub AxMbaxp11_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp11.ResultOk
        ' Suffix 11 throughout. A new port needs its own handler with a matching Handles clause
        ' and its own full set of numbered fields.
        CommOK.Values(AxMbaxp11, ComError11, LastSerialComs11, ComPortArray11, SerialComsFinished11, e, ProfileTime11, Ehandle11)
    End Sub

    ''' <summary>
    ''' Ports 12 to 50 take no lock either, just like ports 5 to 11. Only ports 1 to 4 guard
    ''' CommOK.Values with a lock of their own.
    ''' </summary>
    Private Sub AxMbaxp12_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp12.ResultOk
        ' Of the eight arguments, only e comes from the event. The other seven are port 12's own
        ' fields, including the AxMbaxp12 control itself.
        CommOK.Values(AxMbaxp12, ComError12, LastSerialComs12, ComPortArray12, SerialComsFinished12, e, ProfileTime12, Ehandle12)
    End Sub

    Private Sub AxMbaxp13_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp13.ResultOk
        CommOK.Values(AxMbaxp13, ComError13, LastSerialComs13, ComPortArray13, SerialComsFinished13, e, ProfileTime13, Ehandle13)
    End Sub

    Private Sub AxMbaxp14_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp14.ResultOk
        CommOK.Values(AxMbaxp14, ComError14, LastSerialComs14, ComPortArray14, SerialComsFinished14, e, ProfileTime14, Ehandle14)
    End Sub

    Private Sub AxMbaxp15_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp15.ResultOk
        CommOK.Values(AxMbaxp15, ComError15, LastSerialComs15, ComPortArray15, SerialComsFinished15, e, ProfileTime15, Ehandle15)
    End Sub

    ''' <summary>
    ''' A wrong number in one of these calls still compiles as long as the named field exists. Each
    ''' line's suffixes have to be checked by eye.
    ''' </summary>
    Private Sub AxMbaxp16_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp16.ResultOk
        CommOK.Values(AxMbaxp16, ComError16, LastSerialComs16, ComPortArray16, SerialComsFinished16, e, ProfileTime16, Ehandle16)
    End Sub

    ''' <summary>
    ''' No handler reads sender. A port is identified only by which Sub the event reaches.
    ''' </summary>
    Private Sub AxMbaxp17_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp17.ResultOk
        CommOK.Values(AxMbaxp17, ComError17, LastSerialComs17, ComPortArray17, SerialComsFinished17, e, ProfileTime17, Ehandle17)
    End Sub

    ''' <summary>
    ''' Every suffix on the next line must read 18, including ProfileTime18 and Ehandle18 at the end
    ''' of the list.
    ''' </summary>
    Private Sub AxMbaxp18_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp18.ResultOk
        CommOK.Values(AxMbaxp18, ComError18, LastSerialComs18, ComPortArray18, SerialComsFinished18, e, ProfileTime18, Ehandle18)
    End Sub

    ''' <summary>
    ''' e is passed straight through, so CommOK.Values receives exactly the event arguments raised
    ''' for port 19.
    ''' </summary>
    Private Sub AxMbaxp19_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp19.ResultOk
        CommOK.Values(AxMbaxp19, ComError19, LastSerialComs19, ComPortArray19, SerialComsFinished19, e, ProfileTime19, Ehandle19)
    End Sub

    Private Sub AxMbaxp20_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp20.ResultOk
        CommOK.Values(AxMbaxp20, ComError20, LastSerialComs20, ComPortArray20, SerialComsFinished20, e, ProfileTime20, Ehandle20)
    End Sub

    Private Sub AxMbaxp21_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp21.ResultOk
        CommOK.Values(AxMbaxp21, ComError21, LastSerialComs21, ComPortArray21, SerialComsFinished21, e, ProfileTime21, Ehandle21)
    End Sub

    Private Sub AxMbaxp22_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp22.ResultOk
        CommOK.Values(AxMbaxp22, ComError22, LastSerialComs22, ComPortArray22, SerialComsFinished22, e, ProfileTime22, Ehandle22)
    End Sub

    ''' <summary>
    ''' Ports 12 to 50 all have this same one-line body. Any difference in behaviour between these
    ''' ports can only come from CommOK.Values or from the values held in each port's own fields.
    ''' </summary>
    Private Sub AxMbaxp23_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp23.ResultOk
        CommOK.Values(AxMbaxp23, ComError23, LastSerialComs23, ComPortArray23, SerialComsFinished23, e, ProfileTime23, Ehandle23)
    End Sub

    Private Sub AxMbaxp24_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp24.ResultOk
        CommOK.Values(AxMbaxp24, ComError24, LastSerialComs24, ComPortArray24, SerialComsFinished24, e, ProfileTime24, Ehandle24)
    End Sub

    Private Sub AxMbaxp25_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp25.ResultOk
        CommOK.Values(AxMbaxp25, ComError25, LastSerialComs25, ComPortArray25, SerialComsFinished25, e, ProfileTime25, Ehandle25)
    End Sub

    Private Sub AxMbaxp26_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp26.ResultOk
        CommOK.Values(AxMbaxp26, ComError26, LastSerialComs26, ComPortArray26, SerialComsFinished26, e, ProfileTime26, Ehandle26)
    End Sub

    Private Sub AxMbaxp27_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp27.ResultOk
        CommOK.Values(AxMbaxp27, ComError27, LastSerialComs27, ComPortArray27, SerialComsFinished27, e, ProfileTime27, Ehandle27)
    End Sub

    ''' <summary>
    ''' The result is processed synchronously on the thread that raised the event. The handler calls
    ''' CommOK.Values directly and returns only when that call does.
    ''' </summary>
    Private Sub AxMbaxp28_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp28.ResultOk
        CommOK.Values(AxMbaxp28, ComError28, LastSerialComs28, ComPortArray28, SerialComsFinished28, e, ProfileTime28, Ehandle28)
    End Sub

    Private Sub AxMbaxp29_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp29.ResultOk
        CommOK.Values(AxMbaxp29, ComError29, LastSerialComs29, ComPortArray29, SerialComsFinished29, e, ProfileTime29, Ehandle29)
    End Sub

    Private Sub AxMbaxp30_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp30.ResultOk
        CommOK.Values(AxMbaxp30, ComError30, LastSerialComs30, ComPortArray30, SerialComsFinished30, e, ProfileTime30, Ehandle30)
    End Sub

    ''' <summary>
    ''' SerialComsFinished31 and ComError31 are handed to CommOK.Values. This handler neither reads
    ''' nor writes them itself.
    ''' </summary>
    Private Sub AxMbaxp31_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp31.ResultOk
        CommOK.Values(AxMbaxp31, ComError31, LastSerialComs31, ComPortArray31, SerialComsFinished31, e, ProfileTime31, Ehandle31)
    End Sub

    Private Sub AxMbaxp32_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp32.ResultOk
        CommOK.Values(AxMbaxp32, ComError32, LastSerialComs32, ComPortArray32, SerialComsFinished32, e, ProfileTime32, Ehandle32)
    End Sub

    Private Sub AxMbaxp33_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp33.ResultOk
        CommOK.Values(AxMbaxp33, ComError33, LastSerialComs33, ComPortArray33, SerialComsFinished33, e, ProfileTime33, Ehandle33)
    End Sub

    ''' <summary>
    ''' There is no Try block here, so an exception from CommOK.Values passes out of this event
    ''' handler to whatever raised ResultOk.
    ''' </summary>
    Private Sub AxMbaxp34_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp34.ResultOk
        CommOK.Values(AxMbaxp34, ComError34, LastSerialComs34, ComPortArray34, SerialComsFinished34, e, ProfileTime34, Ehandle34)
    End Sub

    Private Sub AxMbaxp35_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp35.ResultOk
        CommOK.Values(AxMbaxp35, ComError35, LastSerialComs35, ComPortArray35, SerialComsFinished35, e, ProfileTime35, Ehandle35)
    End Sub

    Private Sub AxMbaxp36_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp36.ResultOk
        CommOK.Values(AxMbaxp36, ComError36, LastSerialComs36, ComPortArray36, SerialComsFinished36, e, ProfileTime36, Ehandle36)
    End Sub

    Private Sub AxMbaxp37_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp37.ResultOk
        CommOK.Values(AxMbaxp37, ComError37, LastSerialComs37, ComPortArray37, SerialComsFinished37, e, ProfileTime37, Ehandle37)
    End Sub

    Private Sub AxMbaxp38_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp38.ResultOk
        CommOK.Values(AxMbaxp38, ComError38, LastSerialComs38, ComPortArray38, SerialComsFinished38, e, ProfileTime38, Ehandle38)
    End Sub

    Private Sub AxMbaxp39_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp39.ResultOk
        CommOK.Values(AxMbaxp39, ComError39, LastSerialComs39, ComPortArray39, SerialComsFinished39, e, ProfileTime39, Ehandle39)
    End Sub

    ''' <summary>
    ''' The handlers cover ports 1 to 50, the same count as the stations that InitSetupInfoData
    ''' loads.
    ''' </summary>
    Private Sub AxMbaxp40_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp40.ResultOk
        CommOK.Values(AxMbaxp40, ComError40, LastSerialComs40, ComPortArray40, SerialComsFinished40, e, ProfileTime40, Ehandle40)
    End Sub

    Private Sub AxMbaxp41_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp41.ResultOk
        CommOK.Values(AxMbaxp41, ComError41, LastSerialComs41, ComPortArray41, SerialComsFinished41, e, ProfileTime41, Ehandle41)
    End Sub

    Private Sub AxMbaxp42_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp42.ResultOk
        CommOK.Values(AxMbaxp42, ComError42, LastSerialComs42, ComPortArray42, SerialComsFinished42, e, ProfileTime42, Ehandle42)
    End Sub

    Private Sub AxMbaxp43_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp43.ResultOk
        CommOK.Values(AxMbaxp43, ComError43, LastSerialComs43, ComPortArray43, SerialComsFinished43, e, ProfileTime43, Ehandle43)
    End Sub

    Private Sub AxMbaxp44_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp44.ResultOk
        CommOK.Values(AxMbaxp44, ComError44, LastSerialComs44, ComPortArray44, SerialComsFinished44, e, ProfileTime44, Ehandle44)
    End Sub

    Private Sub AxMbaxp45_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp45.ResultOk
        CommOK.Values(AxMbaxp45, ComError45, LastSerialComs45, ComPortArray45, SerialComsFinished45, e, ProfileTime45, Ehandle45)
    End Sub

    ''' <summary>
    ''' Like every handler from port 5 on, this call runs without a lock. The per-port state passed
    ''' here is not guarded by this code.
    ''' </summary>
    Private Sub AxMbaxp46_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp46.ResultOk
        CommOK.Values(AxMbaxp46, ComError46, LastSerialComs46, ComPortArray46, SerialComsFinished46, e, ProfileTime46, Ehandle46)
    End Sub

    Private Sub AxMbaxp47_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp47.ResultOk
        CommOK.Values(AxMbaxp47, ComError47, LastSerialComs47, ComPortArray47, SerialComsFinished47, e, ProfileTime47, Ehandle47)
    End Sub

    Private Sub AxMbaxp48_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp48.ResultOk
        CommOK.Values(AxMbaxp48, ComError48, LastSerialComs48, ComPortArray48, SerialComsFinished48, e, ProfileTime48, Ehandle48)
    End Sub

    ''' <summary>
    ''' This is the second to last handler, with the same unlocked one-line body as ports 5 to 50.
    ''' </summary>
    Private Sub AxMbaxp49_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp49.ResultOk
        CommOK.Values(AxMbaxp49, ComError49, LastSerialComs49, ComPortArray49, SerialComsFinished49, e, ProfileTime49, Ehandle49)
    End Sub

    ''' <summary>
    ''' This is the last handler, port 50. Nothing loops over ports, so the count of 50 comes only
    ''' from these separate Subs.
    ''' </summary>
    Private Sub AxMbaxp50_ResultOk(sender As Object, e As _DMbaxpEvents_ResultOkEvent) Handles AxMbaxp50.ResultOk
        ' The suffix is 50 throughout, matching the control named in the Handles clause above.
        CommOK.Values(AxMbaxp50, ComError50, LastSerialComs50, ComPortArray50, SerialComsFinished50, e, ProfileTime50, Ehandle50)
    End Sub
#End Region

End Class
