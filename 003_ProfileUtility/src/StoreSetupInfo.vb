''' <summary>
''' Stores a SetupInfo value in one of fifty numbered shared fields on MainStartup, picking the
''' field by an integer slot number so callers can store setup data by index instead of naming each
''' field. The class holds no state of its own and exposes only the shared SaveValues method.
''' </summary>
Public Class StoreSetupInfo
    ''' <summary>
    ''' Assigns SetupInfoTemp to MainStartup.SetupInfoN, where N is SetupInfoNumber; for example
    ''' SaveValues(info, 7) sets SetupInfo7, and a later call with 7 replaces what the first stored.
    ''' A Nothing argument is stored as it is.
    ''' </summary>
    Public Shared Sub SaveValues(ByVal SetupInfoTemp As SetupInfo, ByVal SetupInfoNumber As Integer)
        ' There is no Case Else, so a number below 1 or above 50, such as 0 or 51, matches no case
        ' and the call returns without storing anything or raising an error.
        Select Case SetupInfoNumber
            ' Each case sends its number to the field with the same number; the mapping must stay
            ' one-to-one, because a mistyped field name in any case would quietly put data into
            ' the wrong slot.
            Case 1
                MainStartup.SetupInfo1 = SetupInfoTemp
            Case 2
                MainStartup.SetupInfo2 = SetupInfoTemp
            Case 3
                MainStartup.SetupInfo3 = SetupInfoTemp
            Case 4
                MainStartup.SetupInfo4 = SetupInfoTemp
            Case 5
                MainStartup.SetupInfo5 = SetupInfoTemp
            Case 6
                MainStartup.SetupInfo6 = SetupInfoTemp
            Case 7
                MainStartup.SetupInfo7 = SetupInfoTemp
            Case 8
                MainStartup.SetupInfo8 = SetupInfoTemp
            Case 9
                MainStartup.SetupInfo9 = SetupInfoTemp
            Case 10
                MainStartup.SetupInfo10 = SetupInfoTemp
            Case 11
                MainStartup.SetupInfo11 = SetupInfoTemp
            Case 12
                MainStartup.SetupInfo12 = SetupInfoTemp
            Case 13
                MainStartup.SetupInfo13 = SetupInfoTemp
            Case 14
                MainStartup.SetupInfo14 = SetupInfoTemp
            Case 15
                MainStartup.SetupInfo15 = SetupInfoTemp
            Case 16
                MainStartup.SetupInfo16 = SetupInfoTemp
            Case 17
                MainStartup.SetupInfo17 = SetupInfoTemp
            Case 18
                MainStartup.SetupInfo18 = SetupInfoTemp
            Case 19
                MainStartup.SetupInfo19 = SetupInfoTemp
            Case 20
                MainStartup.SetupInfo20 = SetupInfoTemp
            Case 21
                MainStartup.SetupInfo21 = SetupInfoTemp
            Case 22
                MainStartup.SetupInfo22 = SetupInfoTemp
            Case 23
                MainStartup.SetupInfo23 = SetupInfoTemp
            Case 24
                MainStartup.SetupInfo24 = SetupInfoTemp
            Case 25
                MainStartup.SetupInfo25 = SetupInfoTemp
            Case 26
                MainStartup.SetupInfo26 = SetupInfoTemp
            Case 27
                MainStartup.SetupInfo27 = SetupInfoTemp
            Case 28
                MainStartup.SetupInfo28 = SetupInfoTemp
            Case 29
                MainStartup.SetupInfo29 = SetupInfoTemp
            Case 30
                MainStartup.SetupInfo30 = SetupInfoTemp
            Case 31
                MainStartup.SetupInfo31 = SetupInfoTemp
            Case 32
                MainStartup.SetupInfo32 = SetupInfoTemp
            Case 33
                MainStartup.SetupInfo33 = SetupInfoTemp
            Case 34
                MainStartup.SetupInfo34 = SetupInfoTemp
            Case 35
                MainStartup.SetupInfo35 = SetupInfoTemp
            Case 36
                MainStartup.SetupInfo36 = SetupInfoTemp
            Case 37
                MainStartup.SetupInfo37 = SetupInfoTemp
            Case 38
                MainStartup.SetupInfo38 = SetupInfoTemp
            Case 39
                MainStartup.SetupInfo39 = SetupInfoTemp
            Case 40
                MainStartup.SetupInfo40 = SetupInfoTemp
            Case 41
                MainStartup.SetupInfo41 = SetupInfoTemp
            Case 42
                MainStartup.SetupInfo42 = SetupInfoTemp
            Case 43
                MainStartup.SetupInfo43 = SetupInfoTemp
            Case 44
                MainStartup.SetupInfo44 = SetupInfoTemp
            Case 45
                MainStartup.SetupInfo45 = SetupInfoTemp
            Case 46
                MainStartup.SetupInfo46 = SetupInfoTemp
            Case 47
                MainStartup.SetupInfo47 = SetupInfoTemp
            Case 48
                MainStartup.SetupInfo48 = SetupInfoTemp
            Case 49
                MainStartup.SetupInfo49 = SetupInfoTemp
            Case 50
                ' Slot 50 is the last one handled; adding another slot needs both a new SetupInfo
                ' field on MainStartup and a matching Case here.
                MainStartup.SetupInfo50 = SetupInfoTemp
        End Select
    End Sub
End Class
