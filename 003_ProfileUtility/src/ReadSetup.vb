' Reloads up to fifty setup records from XML files in the shared ProcessView\Settings folder into
' MainStartup.SetupInfo1 through SetupInfo50. For each number, the code first checks that
' SettingsF4T<n>.XML exists. If it does, GetSetupInfo.ReadFile receives the current MainStartup
' value and the bare file name, and its result replaces that value. A missing file leaves the
' matching SetupInfo untouched, so whatever MainStartup held before survives. There is no
' exception handling, so a failure inside ReadFile ends the method and later numbers stay unread.
Imports System.IO
'Class to load array for meter setup
Public Class ReadSetup

    'Read setup internal information file in case user settings are lost
    Public Shared Sub InfoFile()

        'Default location
        Dim SetupDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
            "ProcessView\Settings")

        'Reads setup file for F4,PM and RTU if set
        If File.Exists(SetupDir & "\" & "SettingsF4T1.XML") Then
            ' The existence check uses the full path, but ReadFile gets only the file name, so the
            ' folder it opens is decided inside ReadFile. Both must point at the same folder, or
            ' the check and the read will disagree about whether the file is there.
            MainStartup.SetupInfo1 = GetSetupInfo.ReadFile(MainStartup.SetupInfo1, "SettingsF4T1.XML")
        End If
        ' Each block repeats its number in three places: the file name in the check, the SetupInfo
        ' field, and the file name passed to ReadFile. If these disagree, one number's file is
        ' loaded into another number's slot.
        If File.Exists(SetupDir & "\" & "SettingsF4T2.XML") Then
            MainStartup.SetupInfo2 = GetSetupInfo.ReadFile(MainStartup.SetupInfo2, "SettingsF4T2.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T3.XML") Then
            MainStartup.SetupInfo3 = GetSetupInfo.ReadFile(MainStartup.SetupInfo3, "SettingsF4T3.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T4.XML") Then
            MainStartup.SetupInfo4 = GetSetupInfo.ReadFile(MainStartup.SetupInfo4, "SettingsF4T4.XML")
        End If
        ' For example, if SettingsF4T5.XML exists but SettingsF4T6.XML does not, SetupInfo5 takes
        ' ReadFile's result while SetupInfo6 keeps its earlier value. The two can then come from
        ' different sources.
        If File.Exists(SetupDir & "\" & "SettingsF4T5.XML") Then
            MainStartup.SetupInfo5 = GetSetupInfo.ReadFile(MainStartup.SetupInfo5, "SettingsF4T5.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T6.XML") Then
            MainStartup.SetupInfo6 = GetSetupInfo.ReadFile(MainStartup.SetupInfo6, "SettingsF4T6.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T7.XML") Then
            MainStartup.SetupInfo7 = GetSetupInfo.ReadFile(MainStartup.SetupInfo7, "SettingsF4T7.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T8.XML") Then
            MainStartup.SetupInfo8 = GetSetupInfo.ReadFile(MainStartup.SetupInfo8, "SettingsF4T8.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T9.XML") Then
            MainStartup.SetupInfo9 = GetSetupInfo.ReadFile(MainStartup.SetupInfo9, "SettingsF4T9.XML")
        End If
        ' The blocks run in ascending order and each stands alone. A gap in the numbering, such as
        ' a missing file 10, does not stop files 11 onward from loading.
        If File.Exists(SetupDir & "\" & "SettingsF4T10.XML") Then
            MainStartup.SetupInfo10 = GetSetupInfo.ReadFile(MainStartup.SetupInfo10, "SettingsF4T10.XML")
        End If

        ' These paths are joined with a literal backslash rather than with Path.Combine, as
        ' SetupDir is. That ties the existence checks to the Windows separator.
        If File.Exists(SetupDir & "\" & "SettingsF4T11.XML") Then
            MainStartup.SetupInfo11 = GetSetupInfo.ReadFile(MainStartup.SetupInfo11, "SettingsF4T11.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T12.XML") Then
            MainStartup.SetupInfo12 = GetSetupInfo.ReadFile(MainStartup.SetupInfo12, "SettingsF4T12.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T13.XML") Then
            MainStartup.SetupInfo13 = GetSetupInfo.ReadFile(MainStartup.SetupInfo13, "SettingsF4T13.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T14.XML") Then
            MainStartup.SetupInfo14 = GetSetupInfo.ReadFile(MainStartup.SetupInfo14, "SettingsF4T14.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T15.XML") Then
            MainStartup.SetupInfo15 = GetSetupInfo.ReadFile(MainStartup.SetupInfo15, "SettingsF4T15.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T16.XML") Then
            MainStartup.SetupInfo16 = GetSetupInfo.ReadFile(MainStartup.SetupInfo16, "SettingsF4T16.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T17.XML") Then
            MainStartup.SetupInfo17 = GetSetupInfo.ReadFile(MainStartup.SetupInfo17, "SettingsF4T17.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T18.XML") Then
            MainStartup.SetupInfo18 = GetSetupInfo.ReadFile(MainStartup.SetupInfo18, "SettingsF4T18.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T19.XML") Then
            MainStartup.SetupInfo19 = GetSetupInfo.ReadFile(MainStartup.SetupInfo19, "SettingsF4T19.XML")
        End If
        ' The current SetupInfo is passed into ReadFile rather than a new one. What happens to
        ' fields the XML lacks therefore depends on ReadFile, not on this method.
        If File.Exists(SetupDir & "\" & "SettingsF4T20.XML") Then
            MainStartup.SetupInfo20 = GetSetupInfo.ReadFile(MainStartup.SetupInfo20, "SettingsF4T20.XML")
        End If

        If File.Exists(SetupDir & "\" & "SettingsF4T21.XML") Then
            MainStartup.SetupInfo21 = GetSetupInfo.ReadFile(MainStartup.SetupInfo21, "SettingsF4T21.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T22.XML") Then
            MainStartup.SetupInfo22 = GetSetupInfo.ReadFile(MainStartup.SetupInfo22, "SettingsF4T22.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T23.XML") Then
            MainStartup.SetupInfo23 = GetSetupInfo.ReadFile(MainStartup.SetupInfo23, "SettingsF4T23.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T24.XML") Then
            MainStartup.SetupInfo24 = GetSetupInfo.ReadFile(MainStartup.SetupInfo24, "SettingsF4T24.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T25.XML") Then
            MainStartup.SetupInfo25 = GetSetupInfo.ReadFile(MainStartup.SetupInfo25, "SettingsF4T25.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T26.XML") Then
            MainStartup.SetupInfo26 = GetSetupInfo.ReadFile(MainStartup.SetupInfo26, "SettingsF4T26.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T27.XML") Then
            MainStartup.SetupInfo27 = GetSetupInfo.ReadFile(MainStartup.SetupInfo27, "SettingsF4T27.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T28.XML") Then
            MainStartup.SetupInfo28 = GetSetupInfo.ReadFile(MainStartup.SetupInfo28, "SettingsF4T28.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T29.XML") Then
            MainStartup.SetupInfo29 = GetSetupInfo.ReadFile(MainStartup.SetupInfo29, "SettingsF4T29.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T30.XML") Then
            MainStartup.SetupInfo30 = GetSetupInfo.ReadFile(MainStartup.SetupInfo30, "SettingsF4T30.XML")
        End If

        ' Calling InfoFile again rereads every file that exists and overwrites the matching
        ' fields. Any in-memory change made to those SetupInfo values since the last load is lost.
        If File.Exists(SetupDir & "\" & "SettingsF4T31.XML") Then
            MainStartup.SetupInfo31 = GetSetupInfo.ReadFile(MainStartup.SetupInfo31, "SettingsF4T31.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T32.XML") Then
            MainStartup.SetupInfo32 = GetSetupInfo.ReadFile(MainStartup.SetupInfo32, "SettingsF4T32.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T33.XML") Then
            MainStartup.SetupInfo33 = GetSetupInfo.ReadFile(MainStartup.SetupInfo33, "SettingsF4T33.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T34.XML") Then
            MainStartup.SetupInfo34 = GetSetupInfo.ReadFile(MainStartup.SetupInfo34, "SettingsF4T34.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T35.XML") Then
            MainStartup.SetupInfo35 = GetSetupInfo.ReadFile(MainStartup.SetupInfo35, "SettingsF4T35.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T36.XML") Then
            MainStartup.SetupInfo36 = GetSetupInfo.ReadFile(MainStartup.SetupInfo36, "SettingsF4T36.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T37.XML") Then
            MainStartup.SetupInfo37 = GetSetupInfo.ReadFile(MainStartup.SetupInfo37, "SettingsF4T37.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T38.XML") Then
            MainStartup.SetupInfo38 = GetSetupInfo.ReadFile(MainStartup.SetupInfo38, "SettingsF4T38.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T39.XML") Then
            MainStartup.SetupInfo39 = GetSetupInfo.ReadFile(MainStartup.SetupInfo39, "SettingsF4T39.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T40.XML") Then
            MainStartup.SetupInfo40 = GetSetupInfo.ReadFile(MainStartup.SetupInfo40, "SettingsF4T40.XML")
        End If

        ' Adding a fifty-first setup needs a SetupInfo51 on MainStartup and one more block here,
        ' because nothing loops over a count.
        If File.Exists(SetupDir & "\" & "SettingsF4T41.XML") Then
            MainStartup.SetupInfo41 = GetSetupInfo.ReadFile(MainStartup.SetupInfo41, "SettingsF4T41.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T42.XML") Then
            MainStartup.SetupInfo42 = GetSetupInfo.ReadFile(MainStartup.SetupInfo42, "SettingsF4T42.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T43.XML") Then
            MainStartup.SetupInfo43 = GetSetupInfo.ReadFile(MainStartup.SetupInfo43, "SettingsF4T43.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T44.XML") Then
            MainStartup.SetupInfo44 = GetSetupInfo.ReadFile(MainStartup.SetupInfo44, "SettingsF4T44.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T45.XML") Then
            MainStartup.SetupInfo45 = GetSetupInfo.ReadFile(MainStartup.SetupInfo45, "SettingsF4T45.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T46.XML") Then
            MainStartup.SetupInfo46 = GetSetupInfo.ReadFile(MainStartup.SetupInfo46, "SettingsF4T46.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T47.XML") Then
            MainStartup.SetupInfo47 = GetSetupInfo.ReadFile(MainStartup.SetupInfo47, "SettingsF4T47.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T48.XML") Then
            MainStartup.SetupInfo48 = GetSetupInfo.ReadFile(MainStartup.SetupInfo48, "SettingsF4T48.XML")
        End If
        If File.Exists(SetupDir & "\" & "SettingsF4T49.XML") Then
            MainStartup.SetupInfo49 = GetSetupInfo.ReadFile(MainStartup.SetupInfo49, "SettingsF4T49.XML")
        End If
        ' SettingsF4T50.XML is the highest number checked. A file numbered above 50 in the folder
        ' is never read.
        If File.Exists(SetupDir & "\" & "SettingsF4T50.XML") Then
            MainStartup.SetupInfo50 = GetSetupInfo.ReadFile(MainStartup.SetupInfo50, "SettingsF4T50.XML")
        End If
    End Sub

End Class
