''' <summary>
''' Checks an upgrade code against a serial number and records the upgrade level it grants. Check
''' uses SerialNumber, from 50 through 74, to pick a table of fixed code strings. It then matches
''' CodeValue against that table to get a level from 1 to 6, or 0 when nothing matches. A non-zero
''' level is passed through Encrypt.PlainText, stored in the Upgrade user setting and saved at once.
''' Every call shows the user a message box, so the method both changes persisted state and drives
''' UI.
''' </summary>
Public Class Upgrade1
    ''' <summary>
    ''' Returns the level as a boxed Integer inside an Object, so callers must convert it back, for
    ''' example with CInt, before comparing it numerically. The level is 0 for an unknown serial or
    ''' a code that does not match, and 1 to 6 otherwise. The method already shows its own success
    ''' or failure message, so a caller that also reports the result will show the user two
    ''' messages.
    ''' </summary>
    Public Shared Function Check(SerialNumber As Integer, CodeValue As String) As Object
        ' Starting at 0 means any path that matches nothing falls through to the failure branch
        ' below, even without the explicit Case Else assignments.
        Dim Result As Integer = 0
        ' The serial is matched first and picks one inner table. A code only counts inside the
        ' table for its own serial, so a string valid for serial 50 gives 0 when sent with serial
        ' 51 unless that table lists it too.
        Select Case SerialNumber
            ' Each serial's table works the same way: CodeValue is compared as a whole string
            ' against each literal in turn, and the first equal literal fixes the level. For
            ' example, Check(50, "839402") sets Result to 1, and Check(50, "123456") reaches Case
            ' Else and stays at 0.
            Case Is = 50
                Select Case CodeValue
                    ' CodeValue is a String and each case compares it with a string literal, so
                    ' the match is on text, not on a number. Leading zeros or extra characters
                    ' make a different string that will not match.
                    Case Is = "839402"
                        Result = 1
                    Case Is = "492748"
                        Result = 2
                    Case Is = "190383"
                        Result = 3
                    Case Is = "938331"
                        Result = 4
                    Case Is = "973384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 51
                Select Case CodeValue
                    Case Is = "835352"
                        Result = 1
                    Case Is = "757348"
                        Result = 2
                    Case Is = "193783"
                        Result = 3
                    Case Is = "954431"
                        Result = 4
                    Case Is = "979764"
                        Result = 5
                    ' This entry is seven characters long, so it matches only a seven-character
                    ' input, unlike the six-character entries around it. Serial 51 is one of the
                    ' serials whose table reaches level 6.
                    Case Is = "9437884"
                        Result = 6
                    Case Else
                        Result = 0
                End Select
            Case Is = 52
                Select Case CodeValue
                    Case Is = "830662"
                        Result = 1
                    Case Is = "466748"
                        Result = 2
                    Case Is = "190883"
                        Result = 3
                    Case Is = "935551"
                        Result = 4
                    Case Is = "973564"
                        Result = 5
                    ' Serial 52 also has a sixth level. Serials without a Result = 6 case can
                    ' never return more than 5.
                    Case Is = "974674"
                        Result = 6
                    Case Else
                        Result = 0
                End Select
            Case Is = 53
                Select Case CodeValue
                    Case Is = "835502"
                        Result = 1
                    Case Is = "462748"
                        Result = 2
                    Case Is = "190653"
                        Result = 3
                    Case Is = "118331"
                        Result = 4
                    Case Is = "113384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 54
                Select Case CodeValue
                    Case Is = "832402"
                        Result = 1
                    Case Is = "222748"
                        Result = 2
                    Case Is = "220383"
                        Result = 3
                    Case Is = "932231"
                        Result = 4
                    Case Is = "922384"
                        Result = 5
                    Case Is = "973322"
                        Result = 6
                    Case Else
                        Result = 0
                End Select
            Case Is = 55
                Select Case CodeValue
                    Case Is = "339402"
                        Result = 1
                    Case Is = "332748"
                        Result = 2
                    Case Is = "330383"
                        Result = 3
                    ' The same string "938331" also appears under serials 50, 56 and 61, each time
                    ' giving level 4. A literal may be repeated across tables because lookup is
                    ' scoped to the serial chosen above.
                    Case Is = "938331"
                        Result = 4
                    Case Is = "333384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 56
                Select Case CodeValue
                    Case Is = "449402"
                        Result = 1
                    Case Is = "442748"
                        Result = 2
                    Case Is = "440383"
                        Result = 3
                    Case Is = "938331"
                        Result = 4
                    Case Is = "443384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 57
                Select Case CodeValue
                    Case Is = "559402"
                        Result = 1
                    Case Is = "552748"
                        Result = 2
                    Case Is = "550383"
                        Result = 3
                    Case Is = "558331"
                        Result = 4
                    Case Is = "553384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 58
                Select Case CodeValue
                    Case Is = "669402"
                        Result = 1
                    Case Is = "662748"
                        Result = 2
                    ' "190383" is also the level 3 code for serial 50, so Check(58, "190383") and
                    ' Check(50, "190383") both return 3.
                    Case Is = "190383"
                        Result = 3
                    Case Is = "668331"
                        Result = 4
                    Case Is = "663384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 59
                Select Case CodeValue
                    Case Is = "779402"
                        Result = 1
                    Case Is = "772748"
                        Result = 2
                    Case Is = "770383"
                        Result = 3
                    Case Is = "778331"
                        Result = 4
                    Case Is = "773384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 60
                Select Case CodeValue
                    Case Is = "889402"
                        Result = 1
                    Case Is = "882748"
                        Result = 2
                    Case Is = "880383"
                        Result = 3
                    Case Is = "888331"
                        Result = 4
                    Case Is = "883384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 61
                Select Case CodeValue
                    Case Is = "999402"
                        Result = 1
                    Case Is = "992748"
                        Result = 2
                    Case Is = "990383"
                        Result = 3
                    Case Is = "938331"
                        Result = 4
                    Case Is = "993384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 62
                Select Case CodeValue
                    Case Is = "089402"
                        Result = 1
                    Case Is = "082748"
                        Result = 2
                    Case Is = "080383"
                        Result = 3
                    Case Is = "088331"
                        Result = 4
                    Case Is = "083384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 63
                Select Case CodeValue
                    ' This entry is also seven characters, so for serial 63 level 1 needs that
                    ' exact seven-character input.
                    Case Is = "3349402"
                        Result = 1
                    Case Is = "342748"
                        Result = 2
                    Case Is = "340383"
                        Result = 3
                    Case Is = "348331"
                        Result = 4
                    Case Is = "343384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 64
                Select Case CodeValue
                    Case Is = "459402"
                        Result = 1
                    Case Is = "452748"
                        Result = 2
                    Case Is = "450383"
                        Result = 3
                    Case Is = "458331"
                        Result = 4
                    Case Is = "453384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 65
                Select Case CodeValue
                    Case Is = "569402"
                        Result = 1
                    Case Is = "562748"
                        Result = 2
                    Case Is = "560383"
                        Result = 3
                    Case Is = "568331"
                        Result = 4
                    Case Is = "563384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 66
                Select Case CodeValue
                    Case Is = "679402"
                        Result = 1
                    Case Is = "672748"
                        Result = 2
                    Case Is = "670383"
                        Result = 3
                    Case Is = "678331"
                        Result = 4
                    Case Is = "673384"
                        Result = 5
                    ' The same literal gives different levels under different serials. Check(66,
                    ' "973384") returns 6, while Check(50, "973384") returns 5.
                    Case Is = "973384"
                        Result = 6
                    Case Else
                        Result = 0
                End Select
            Case Is = 67
                Select Case CodeValue
                    Case Is = "789402"
                        Result = 1
                    Case Is = "782748"
                        Result = 2
                    Case Is = "780383"
                        Result = 3
                    Case Is = "788331"
                        Result = 4
                    Case Is = "783384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 68
                Select Case CodeValue
                    Case Is = "899402"
                        Result = 1
                    Case Is = "892748"
                        Result = 2
                    Case Is = "890383"
                        Result = 3
                    Case Is = "898331"
                        Result = 4
                    Case Is = "893384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 69
                Select Case CodeValue
                    Case Is = "219402"
                        Result = 1
                    Case Is = "212748"
                        Result = 2
                    Case Is = "310383"
                        Result = 3
                    Case Is = "218331"
                        Result = 4
                    Case Is = "213384"
                        Result = 5
                    ' Serial 69 has a level 6 entry of its own, so this table also reaches 6.
                    Case Is = "313384"
                        Result = 6
                    Case Else
                        Result = 0
                End Select
            Case Is = 70
                Select Case CodeValue
                    Case Is = "659402"
                        Result = 1
                    Case Is = "652748"
                        Result = 2
                    Case Is = "650383"
                        Result = 3
                    Case Is = "658331"
                        Result = 4
                    Case Is = "653384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 71
                Select Case CodeValue
                    Case Is = "769402"
                        Result = 1
                    Case Is = "762748"
                        Result = 2
                    Case Is = "760383"
                        Result = 3
                    Case Is = "768331"
                        Result = 4
                    Case Is = "763384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 72
                Select Case CodeValue
                    Case Is = "249402"
                        Result = 1
                    Case Is = "242748"
                        Result = 2
                    Case Is = "240383"
                        Result = 3
                    Case Is = "248331"
                        Result = 4
                    Case Is = "243384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 73
                Select Case CodeValue
                    Case Is = "759402"
                        Result = 1
                    Case Is = "752748"
                        Result = 2
                    Case Is = "750383"
                        Result = 3
                    Case Is = "758331"
                        Result = 4
                    Case Is = "753384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            Case Is = 74
                Select Case CodeValue
                    Case Is = "649402"
                        Result = 1
                    Case Is = "642748"
                        Result = 2
                    Case Is = "640383"
                        Result = 3
                    Case Is = "648331"
                        Result = 4
                    Case Is = "643384"
                        Result = 5
                    Case Else
                        Result = 0
                End Select
            ' Any serial outside 50 through 74, including negative values and 0, skips every table
            ' and returns 0 whatever CodeValue holds.
            Case Else
                Result = 0
        End Select

        ' Only a matched code reaches this branch. The setting is written only on success, so a
        ' failed attempt leaves the previously stored Upgrade value untouched.
        If Result <> 0 Then
            ' The level is turned into its digit text, for example 3 becomes "3". That text goes
            ' through Encrypt.PlainText, and the result is converted with CStr before it is
            ' stored, so the setting receives a String whatever type the call returns.
            My.Settings.Upgrade = CStr(Encrypt.PlainText(Result.ToString()))
            ' Assigning a My.Settings property only changes the in-memory value. Save writes
            ' user-scoped settings to disk, so without this call the upgrade would be lost when
            ' the application closes.
            My.Settings.Save()
            ' The message is shown after Save returns, so the user sees success only once the
            ' setting has been written without an exception.
            MessageBox.Show("Upgrade a Success!")
        Else
            ' The same message is used for an unknown serial and for a wrong code, so the user
            ' cannot tell which one caused the failure.
            MessageBox.Show("Invalid Upgrade Code, please check to make sure it is 6 digits in length and correct!")
        End If
        ' The level is returned after the message box is closed, because MessageBox.Show blocks
        ' until the user dismisses it.
        Return Result

    End Function

End Class
