''' <summary>
''' Clears the communication error flag in MainStartup for the port number in a SetupInfo. Flag maps
''' ComPortNumber one-to-one onto the shared fields ComError1 through ComError25 with a Select Case.
''' A port number outside 1 to 25 matches no case and leaves every flag unchanged; this includes
''' zero and negative numbers. Only the matching flag is set to False, so the flags for other ports
''' keep their state.
''' </summary>
Public Class ResetError
    Public Shared Sub Flag(ByVal SetupInfoTemp As SetupInfo)
        ' reset Error flags
        Select Case SetupInfoTemp.ComPortNumber
            Case 1 : MainStartup.ComError1 = False
            Case 2 : MainStartup.ComError2 = False
            Case 3 : MainStartup.ComError3 = False
            Case 4 : MainStartup.ComError4 = False
            Case 5 : MainStartup.ComError5 = False
            Case 6 : MainStartup.ComError6 = False
            Case 7 : MainStartup.ComError7 = False
            Case 8 : MainStartup.ComError8 = False
            Case 9 : MainStartup.ComError9 = False
            Case 10 : MainStartup.ComError10 = False
            Case 11 : MainStartup.ComError11 = False
            Case 12 : MainStartup.ComError12 = False
            Case 13 : MainStartup.ComError13 = False
            Case 14 : MainStartup.ComError14 = False
            Case 15 : MainStartup.ComError15 = False
            Case 16 : MainStartup.ComError16 = False
            Case 17 : MainStartup.ComError17 = False
            Case 18 : MainStartup.ComError18 = False
            Case 19 : MainStartup.ComError19 = False
            Case 20 : MainStartup.ComError20 = False
            Case 21 : MainStartup.ComError21 = False
            Case 22 : MainStartup.ComError22 = False
            Case 23 : MainStartup.ComError23 = False
            Case 24 : MainStartup.ComError24 = False
            Case 25 : MainStartup.ComError25 = False

        End Select
    End Sub
End Class
