''' <summary>
''' Looks up which of fifty fixed configuration slots, SetupInfo1 through SetupInfo50, already
''' claims a given number, and returns that slot's ComPortNumber. PortCheck matches a slot on its
''' ComPort value when its ComType is True. IPCheck matches on the integer in the fourth
''' dot-separated field of an IPAddress whose text contains "Server". Both methods only read the
''' shared slots and walk them in ascending order, so the lowest-numbered match decides the answer.
''' Each returns 0 when no slot matches.
''' </summary>
Public Class Duplicate

    ''' <summary>
    ''' Returns the ComPortNumber of the first slot whose ComPort equals SelectedPortNumber and
    ''' whose ComType is True, testing SetupInfo1 first and SetupInfo50 last. No As clause is given,
    ''' so callers receive the result typed as Object rather than Integer.
    ''' </summary>
    Public Shared Function PortCheck(ByVal SelectedPortNumber As Integer)

        ' Stays 0 when no slot matches. A matching slot whose own ComPortNumber is 0 also yields
        ' 0, so callers cannot tell that case apart from no match by the return value alone.
        Dim PortUsed = 0

        ' Both tests must hold. A slot with the right ComPort but ComType False is skipped, so
        ' setting ComType to False takes a slot out of this check without clearing its ComPort.
        ' The non-short-circuit And evaluates both comparisons for each slot tested. The ElseIf
        ' chain stops at the first hit, so a second slot with the same port is never reported, and
        ' reordering branches changes which ComPortNumber comes back.
        If SetupInfo1.ComPort = SelectedPortNumber And SetupInfo1.ComType = True Then
            ' Worked example: with SelectedPortNumber 3, suppose SetupInfo2 has ComPort 3 with
            ' ComType False and SetupInfo5 has ComPort 3 with ComType True, and slots 1, 3 and 4
            ' hold other ports. Slot 2 fails on ComType and slot 5 matches, so PortUsed becomes
            ' SetupInfo5.ComPortNumber. A SetupInfo9 with the same settings as slot 5 would be
            ' ignored.
            PortUsed = SetupInfo1.ComPortNumber
        ElseIf SetupInfo2.ComPort = SelectedPortNumber And SetupInfo2.ComType = True Then
            PortUsed = SetupInfo2.ComPortNumber
        ElseIf SetupInfo3.ComPort = SelectedPortNumber And SetupInfo3.ComType = True Then
            PortUsed = SetupInfo3.ComPortNumber
        ElseIf SetupInfo4.ComPort = SelectedPortNumber And SetupInfo4.ComType = True Then
            PortUsed = SetupInfo4.ComPortNumber
        ElseIf SetupInfo5.ComPort = SelectedPortNumber And SetupInfo5.ComType = True Then
            PortUsed = SetupInfo5.ComPortNumber
        ElseIf SetupInfo6.ComPort = SelectedPortNumber And SetupInfo6.ComType = True Then
            PortUsed = SetupInfo6.ComPortNumber
        ElseIf SetupInfo7.ComPort = SelectedPortNumber And SetupInfo7.ComType = True Then
            PortUsed = SetupInfo7.ComPortNumber
        ElseIf SetupInfo8.ComPort = SelectedPortNumber And SetupInfo8.ComType = True Then
            PortUsed = SetupInfo8.ComPortNumber
        ElseIf SetupInfo9.ComPort = SelectedPortNumber And SetupInfo9.ComType = True Then
            PortUsed = SetupInfo9.ComPortNumber
        ElseIf SetupInfo10.ComPort = SelectedPortNumber And SetupInfo10.ComType = True Then
            PortUsed = SetupInfo10.ComPortNumber
        ElseIf SetupInfo11.ComPort = SelectedPortNumber And SetupInfo11.ComType = True Then
            PortUsed = SetupInfo11.ComPortNumber
        ElseIf SetupInfo12.ComPort = SelectedPortNumber And SetupInfo12.ComType = True Then
            PortUsed = SetupInfo12.ComPortNumber
        ElseIf SetupInfo13.ComPort = SelectedPortNumber And SetupInfo13.ComType = True Then
            PortUsed = SetupInfo13.ComPortNumber
        ElseIf SetupInfo14.ComPort = SelectedPortNumber And SetupInfo14.ComType = True Then
            PortUsed = SetupInfo14.ComPortNumber
        ElseIf SetupInfo15.ComPort = SelectedPortNumber And SetupInfo15.ComType = True Then
            PortUsed = SetupInfo15.ComPortNumber
        ElseIf SetupInfo16.ComPort = SelectedPortNumber And SetupInfo16.ComType = True Then
            PortUsed = SetupInfo16.ComPortNumber
        ElseIf SetupInfo17.ComPort = SelectedPortNumber And SetupInfo17.ComType = True Then
            PortUsed = SetupInfo17.ComPortNumber
        ElseIf SetupInfo18.ComPort = SelectedPortNumber And SetupInfo18.ComType = True Then
            PortUsed = SetupInfo18.ComPortNumber
        ElseIf SetupInfo19.ComPort = SelectedPortNumber And SetupInfo19.ComType = True Then
            PortUsed = SetupInfo19.ComPortNumber
        ElseIf SetupInfo20.ComPort = SelectedPortNumber And SetupInfo20.ComType = True Then
            PortUsed = SetupInfo20.ComPortNumber
        ElseIf SetupInfo21.ComPort = SelectedPortNumber And SetupInfo21.ComType = True Then
            PortUsed = SetupInfo21.ComPortNumber
        ElseIf SetupInfo22.ComPort = SelectedPortNumber And SetupInfo22.ComType = True Then
            PortUsed = SetupInfo22.ComPortNumber
        ElseIf SetupInfo23.ComPort = SelectedPortNumber And SetupInfo23.ComType = True Then
            PortUsed = SetupInfo23.ComPortNumber
        ElseIf SetupInfo24.ComPort = SelectedPortNumber And SetupInfo24.ComType = True Then
            ' Every branch has the same shape and differs only in the slot number. Any change to
            ' the matching rule must therefore be repeated in all fifty branches, in the same slot
            ' order, or some slots will follow a different rule.
            PortUsed = SetupInfo24.ComPortNumber
        ElseIf SetupInfo25.ComPort = SelectedPortNumber And SetupInfo25.ComType = True Then
            PortUsed = SetupInfo25.ComPortNumber
        ElseIf SetupInfo26.ComPort = SelectedPortNumber And SetupInfo26.ComType = True Then
            PortUsed = SetupInfo26.ComPortNumber
        ElseIf SetupInfo27.ComPort = SelectedPortNumber And SetupInfo27.ComType = True Then
            PortUsed = SetupInfo27.ComPortNumber
        ElseIf SetupInfo28.ComPort = SelectedPortNumber And SetupInfo28.ComType = True Then
            PortUsed = SetupInfo28.ComPortNumber
        ElseIf SetupInfo29.ComPort = SelectedPortNumber And SetupInfo29.ComType = True Then
            PortUsed = SetupInfo29.ComPortNumber
        ElseIf SetupInfo30.ComPort = SelectedPortNumber And SetupInfo30.ComType = True Then
            PortUsed = SetupInfo30.ComPortNumber
        ElseIf SetupInfo31.ComPort = SelectedPortNumber And SetupInfo31.ComType = True Then
            PortUsed = SetupInfo31.ComPortNumber
        ElseIf SetupInfo32.ComPort = SelectedPortNumber And SetupInfo32.ComType = True Then
            PortUsed = SetupInfo32.ComPortNumber
        ElseIf SetupInfo33.ComPort = SelectedPortNumber And SetupInfo33.ComType = True Then
            PortUsed = SetupInfo33.ComPortNumber
        ElseIf SetupInfo34.ComPort = SelectedPortNumber And SetupInfo34.ComType = True Then
            PortUsed = SetupInfo34.ComPortNumber
        ElseIf SetupInfo35.ComPort = SelectedPortNumber And SetupInfo35.ComType = True Then
            PortUsed = SetupInfo35.ComPortNumber
        ElseIf SetupInfo36.ComPort = SelectedPortNumber And SetupInfo36.ComType = True Then
            PortUsed = SetupInfo36.ComPortNumber
        ElseIf SetupInfo37.ComPort = SelectedPortNumber And SetupInfo37.ComType = True Then
            PortUsed = SetupInfo37.ComPortNumber
        ElseIf SetupInfo38.ComPort = SelectedPortNumber And SetupInfo38.ComType = True Then
            PortUsed = SetupInfo38.ComPortNumber
        ElseIf SetupInfo39.ComPort = SelectedPortNumber And SetupInfo39.ComType = True Then
            PortUsed = SetupInfo39.ComPortNumber
        ElseIf SetupInfo40.ComPort = SelectedPortNumber And SetupInfo40.ComType = True Then
            PortUsed = SetupInfo40.ComPortNumber
        ElseIf SetupInfo41.ComPort = SelectedPortNumber And SetupInfo41.ComType = True Then
            PortUsed = SetupInfo41.ComPortNumber
        ElseIf SetupInfo42.ComPort = SelectedPortNumber And SetupInfo42.ComType = True Then
            PortUsed = SetupInfo42.ComPortNumber
        ElseIf SetupInfo43.ComPort = SelectedPortNumber And SetupInfo43.ComType = True Then
            PortUsed = SetupInfo43.ComPortNumber
        ElseIf SetupInfo44.ComPort = SelectedPortNumber And SetupInfo44.ComType = True Then
            PortUsed = SetupInfo44.ComPortNumber
        ElseIf SetupInfo45.ComPort = SelectedPortNumber And SetupInfo45.ComType = True Then
            PortUsed = SetupInfo45.ComPortNumber
        ElseIf SetupInfo46.ComPort = SelectedPortNumber And SetupInfo46.ComType = True Then
            PortUsed = SetupInfo46.ComPortNumber
        ElseIf SetupInfo47.ComPort = SelectedPortNumber And SetupInfo47.ComType = True Then
            PortUsed = SetupInfo47.ComPortNumber
        ElseIf SetupInfo48.ComPort = SelectedPortNumber And SetupInfo48.ComType = True Then
            PortUsed = SetupInfo48.ComPortNumber
        ElseIf SetupInfo49.ComPort = SelectedPortNumber And SetupInfo49.ComType = True Then
            PortUsed = SetupInfo49.ComPortNumber
        ElseIf SetupInfo50.ComPort = SelectedPortNumber And SetupInfo50.ComType = True Then
            ' SetupInfo50 is the last slot examined, and no slot beyond it is consulted. If this
            ' branch fails too, PortUsed keeps its initial 0.
            PortUsed = SetupInfo50.ComPortNumber
        End If


        ' The value passes back as Object, so a caller that needs an Integer converts it, for
        ' example with CInt(Duplicate.PortCheck(4)).
        Return PortUsed

    End Function
    ''' <summary>
    ''' Performs the same first-match search as PortCheck, but takes the key from each slot's
    ''' IPAddress. Only addresses whose text contains "Server" take part, and the number compared is
    ''' the integer parsed from the fourth dot-separated field. ComType is not consulted here. The
    ''' result is the matching slot's ComPortNumber, or 0 when none match.
    ''' </summary>
    Public Shared Function IPCheck(ByVal SelectedPortNumber As Integer)

        ' As in PortCheck, 0 is returned both for no match and for a matching slot whose
        ' ComPortNumber is itself 0.
        Dim PortUsed = 0

        ' The AndAlso order matters. The Nothing test keeps ToString from running on an empty
        ' reference, and the "Server" test keeps Split and Integer.Parse away from addresses that
        ' lack that text. Contains is case-sensitive, so lower-case "server" does not qualify. If
        ' a qualifying address has fewer than four dot-separated parts, indexing element 3 throws.
        ' A fourth part that is not an integer makes Integer.Parse throw. Nothing here catches
        ' either exception, so the call ends with it and later slots go unchecked.
        If Not SetupInfo1.IPAddress Is Nothing AndAlso SetupInfo1.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo1.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            ' Worked example: a SetupInfo1.IPAddress of "Server.10.0.7" splits into "Server",
            ' "10", "0" and "7". Element 3 parses to 7, so a call with SelectedPortNumber 7 sets
            ' PortUsed to SetupInfo1.ComPortNumber, while a call with 8 moves on to SetupInfo2.
            ' Extra parts, as in "Server.10.0.7.9", are ignored because only element 3 is read.
            PortUsed = SetupInfo1.ComPortNumber
        ElseIf Not SetupInfo2.IPAddress Is Nothing AndAlso SetupInfo2.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo2.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo2.ComPortNumber
        ElseIf Not SetupInfo3.IPAddress Is Nothing AndAlso SetupInfo3.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo3.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo3.ComPortNumber
        ElseIf Not SetupInfo4.IPAddress Is Nothing AndAlso SetupInfo4.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo4.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo4.ComPortNumber
        ElseIf Not SetupInfo5.IPAddress Is Nothing AndAlso SetupInfo5.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo5.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo5.ComPortNumber
        ElseIf Not SetupInfo6.IPAddress Is Nothing AndAlso SetupInfo6.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo6.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo6.ComPortNumber
        ElseIf Not SetupInfo7.IPAddress Is Nothing AndAlso SetupInfo7.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo7.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo7.ComPortNumber
        ElseIf Not SetupInfo8.IPAddress Is Nothing AndAlso SetupInfo8.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo8.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo8.ComPortNumber
        ElseIf Not SetupInfo9.IPAddress Is Nothing AndAlso SetupInfo9.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo9.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo9.ComPortNumber
        ElseIf Not SetupInfo10.IPAddress Is Nothing AndAlso SetupInfo10.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo10.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo10.ComPortNumber
        ElseIf Not SetupInfo11.IPAddress Is Nothing AndAlso SetupInfo11.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo11.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo11.ComPortNumber
        ElseIf Not SetupInfo12.IPAddress Is Nothing AndAlso SetupInfo12.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo12.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            ' DirectCast only types the Split result as a String array so that element 3 can be
            ' indexed; it does not alter the parts. An address with no dots yields a one-element
            ' array, which fails at the index.
            PortUsed = SetupInfo12.ComPortNumber
        ElseIf Not SetupInfo13.IPAddress Is Nothing AndAlso SetupInfo13.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo13.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo13.ComPortNumber
        ElseIf Not SetupInfo14.IPAddress Is Nothing AndAlso SetupInfo14.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo14.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo14.ComPortNumber
        ElseIf Not SetupInfo15.IPAddress Is Nothing AndAlso SetupInfo15.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo15.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo15.ComPortNumber
        ElseIf Not SetupInfo16.IPAddress Is Nothing AndAlso SetupInfo16.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo16.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo16.ComPortNumber
        ElseIf Not SetupInfo17.IPAddress Is Nothing AndAlso SetupInfo17.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo17.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo17.ComPortNumber
        ElseIf Not SetupInfo18.IPAddress Is Nothing AndAlso SetupInfo18.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo18.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo18.ComPortNumber
        ElseIf Not SetupInfo19.IPAddress Is Nothing AndAlso SetupInfo19.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo19.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo19.ComPortNumber
        ElseIf Not SetupInfo20.IPAddress Is Nothing AndAlso SetupInfo20.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo20.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo20.ComPortNumber
        ElseIf Not SetupInfo21.IPAddress Is Nothing AndAlso SetupInfo21.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo21.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo21.ComPortNumber
        ElseIf Not SetupInfo22.IPAddress Is Nothing AndAlso SetupInfo22.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo22.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo22.ComPortNumber
        ElseIf Not SetupInfo23.IPAddress Is Nothing AndAlso SetupInfo23.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo23.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo23.ComPortNumber
        ElseIf Not SetupInfo24.IPAddress Is Nothing AndAlso SetupInfo24.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo24.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo24.ComPortNumber
        ElseIf Not SetupInfo25.IPAddress Is Nothing AndAlso SetupInfo25.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo25.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            ' Integer.Parse uses the current culture and accepts surrounding white space and a
            ' leading sign. A fourth field of " 7 " therefore still equals 7, "07" parses to 7 as
            ' well, and "-7" can only match a negative SelectedPortNumber.
            PortUsed = SetupInfo25.ComPortNumber
        ElseIf Not SetupInfo26.IPAddress Is Nothing AndAlso SetupInfo26.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo26.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo26.ComPortNumber
        ElseIf Not SetupInfo27.IPAddress Is Nothing AndAlso SetupInfo27.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo27.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo27.ComPortNumber
        ElseIf Not SetupInfo28.IPAddress Is Nothing AndAlso SetupInfo28.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo28.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo28.ComPortNumber
        ElseIf Not SetupInfo29.IPAddress Is Nothing AndAlso SetupInfo29.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo29.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo29.ComPortNumber
        ElseIf Not SetupInfo30.IPAddress Is Nothing AndAlso SetupInfo30.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo30.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo30.ComPortNumber
        ElseIf Not SetupInfo31.IPAddress Is Nothing AndAlso SetupInfo31.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo31.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo31.ComPortNumber
        ElseIf Not SetupInfo32.IPAddress Is Nothing AndAlso SetupInfo32.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo32.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo32.ComPortNumber
        ElseIf Not SetupInfo33.IPAddress Is Nothing AndAlso SetupInfo33.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo33.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo33.ComPortNumber
        ElseIf Not SetupInfo34.IPAddress Is Nothing AndAlso SetupInfo34.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo34.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo34.ComPortNumber
        ElseIf Not SetupInfo35.IPAddress Is Nothing AndAlso SetupInfo35.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo35.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo35.ComPortNumber
        ElseIf Not SetupInfo36.IPAddress Is Nothing AndAlso SetupInfo36.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo36.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo36.ComPortNumber
        ElseIf Not SetupInfo37.IPAddress Is Nothing AndAlso SetupInfo37.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo37.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo37.ComPortNumber
        ElseIf Not SetupInfo38.IPAddress Is Nothing AndAlso SetupInfo38.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo38.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo38.ComPortNumber
        ElseIf Not SetupInfo39.IPAddress Is Nothing AndAlso SetupInfo39.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo39.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo39.ComPortNumber
        ElseIf Not SetupInfo40.IPAddress Is Nothing AndAlso SetupInfo40.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo40.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo40.ComPortNumber
        ElseIf Not SetupInfo41.IPAddress Is Nothing AndAlso SetupInfo41.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo41.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo41.ComPortNumber
        ElseIf Not SetupInfo42.IPAddress Is Nothing AndAlso SetupInfo42.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo42.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo42.ComPortNumber
        ElseIf Not SetupInfo43.IPAddress Is Nothing AndAlso SetupInfo43.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo43.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo43.ComPortNumber
        ElseIf Not SetupInfo44.IPAddress Is Nothing AndAlso SetupInfo44.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo44.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo44.ComPortNumber
        ElseIf Not SetupInfo45.IPAddress Is Nothing AndAlso SetupInfo45.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo45.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo45.ComPortNumber
        ElseIf Not SetupInfo46.IPAddress Is Nothing AndAlso SetupInfo46.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo46.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo46.ComPortNumber
        ElseIf Not SetupInfo47.IPAddress Is Nothing AndAlso SetupInfo47.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo47.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo47.ComPortNumber
        ElseIf Not SetupInfo48.IPAddress Is Nothing AndAlso SetupInfo48.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo48.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo48.ComPortNumber
        ElseIf Not SetupInfo49.IPAddress Is Nothing AndAlso SetupInfo49.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo49.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            PortUsed = SetupInfo49.ComPortNumber
        ElseIf Not SetupInfo50.IPAddress Is Nothing AndAlso SetupInfo50.IPAddress.ToString.Contains("Server") AndAlso Integer.Parse(DirectCast(SetupInfo50.IPAddress.Split("."), String())(3)) = SelectedPortNumber Then
            ' SetupInfo50 is the last address examined. If it fails the Nothing, "Server" or
            ' number test, PortUsed stays 0.
            PortUsed = SetupInfo50.ComPortNumber
        End If


        ' Returns the matched ComPortNumber, again typed as Object. Matching uses the parsed
        ' number rather than the text, so "Server.1.1.5" and "Server.9.9.05" both match
        ' SelectedPortNumber 5, and the lower-numbered slot wins.
        Return PortUsed

    End Function

End Class
