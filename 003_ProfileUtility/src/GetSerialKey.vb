''' <summary>
''' Maps a slot number to a fixed serial key string.
''' </summary>
Public Class GetSerialKey

    ' Everything in this class is static, therefore does not require an instance of the class
    Public Shared Function Index(ByVal Index1 As Integer)
        ' Stays "" when Index1 is outside 0 to 24, because no Case matches, so callers get an
        ' empty string rather than an error. With no As clause, the key is returned as Object.
        Dim KeyString As String = ""

        ' StatusIndex 0 to 24 are used for the base or discrete configurations
        Select Case Index1
            Case 0 : KeyString = "<SERIAL_KEY_00>" 'ProView-NG    7/4/2012
            Case 1 : KeyString = "<SERIAL_KEY_01>" 'ProView-NG    7/5/2012
            Case 2 : KeyString = "<SERIAL_KEY_02>" 'ProView-NG    7/5/2012
            Case 3 : KeyString = "<SERIAL_KEY_03>" 'ProView-NG    7/5/2012
            Case 4 : KeyString = "<SERIAL_KEY_04>" 'ProView-NG    7/5/2012
            Case 5 : KeyString = "<SERIAL_KEY_05>" 'ProView-NG    7/5/2012
            Case 6 : KeyString = "<SERIAL_KEY_06>" 'ProView-NG    7/6/2012
            Case 7 : KeyString = "<SERIAL_KEY_07>" 'ProView-NG    7/6/2012
            Case 8 : KeyString = "<SERIAL_KEY_08>" 'ProView-NG    Demo Key 7/10/2012
            Case 9 : KeyString = "<SERIAL_KEY_09>" 'ProView-NG    7/11/2012
            Case 10 : KeyString = "<SERIAL_KEY_10>" 'ProView-NG    7/16/2012
            Case 11 : KeyString = "<SERIAL_KEY_11>" 'Digiboard 2 Channel   04/2019
            Case 12 : KeyString = "<SERIAL_KEY_12>" 'ProView-NG    3/26/2018
            Case 13 : KeyString = "<SERIAL_KEY_13>" 'Digiboard 4 Channel   04/2019
            Case 14 : KeyString = "<SERIAL_KEY_14>" 'Digiboard 4 Channel   04/2019
            Case 15 : KeyString = "<SERIAL_KEY_15>" 'Digiboard 4 Channel   04/2019
            Case 16 : KeyString = "<SERIAL_KEY_16>" 'Digiboard 4 Channel   04/2019
            Case 17 : KeyString = "<SERIAL_KEY_17>" 'ProView-NG    9/27/2019
            Case 18 : KeyString = "<SERIAL_KEY_18>" 'ProView-NG    3/17/2020
            Case 19 : KeyString = "<SERIAL_KEY_19>" 'Digiboard 4 Channel   04/2019
            Case 20 : KeyString = "<SERIAL_KEY_20>" 'Digiboard 4 Channel   04/2019
            Case 21 : KeyString = "<SERIAL_KEY_21>" 'Digiboard 4 Channel    04/2019
            Case 22 : KeyString = "<SERIAL_KEY_22>" 'Digiboard 4 Channel    05/2020
            Case 23 : KeyString = "<SERIAL_KEY_23>" 'Digiboard 4 Channel    05/2020
            Case 24 : KeyString = "<SERIAL_KEY_24>" 'ProView-NG    9/5/2023
        End Select
        Return (KeyString)
    End Function

End Class
