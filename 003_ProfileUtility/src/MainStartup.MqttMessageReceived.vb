Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports MQTTnet
Imports MQTTnet.Client.Options

Partial Public Class MainStartup
    Inherits Form

    ''' <summary>
    ''' Handles one received broker message. It decodes the payload as UTF-8 and, by topic, records
    ''' which of controllers 1 to 10 sent a reset, start, stop, pause, resume, active-profile or
    ''' loop-mode update. Each result goes into a single shared field that keeps only the latest
    ''' value, so a reader sees the last message of each kind, not a queue. This handler never
    ''' clears StartNumber, StopNumber, PauseNumber, ResumeNumber, ActiveNumber or the mode fields;
    ''' that is left to whatever consumes them.
    ''' </summary>
    Private Sub MessageRecieved(ByVal e As MqttApplicationMessageReceivedEventArgs)

        ' The whole body sits inside this Try, including the null test and the reset topic built
        ' from ActiveControl1, so an exception raised while reading the event arguments or a
        ' shared field lands in the Catch at the bottom. The method then returns normally. The
        ' decoded payload is not kept in a shared variable. Each arm below decodes the same bytes
        ' again, so every test within one call sees identical text.
        Try
            ' A message with a null payload is dropped before any flag is set. It neither raises
            ' MessageRXFlag nor reaches the topic match.
            If Not e.ApplicationMessage.Payload Is Nothing Then

                ' Both flags are raised for every message that has a payload, before the topic is
                ' checked. A topic that matches no arm below still sets them.
                MessageRXFlag = True
                ' ControlOneTime is raised for every message that has a payload, and this handler
                ' never lowers it. Ten messages in a row leave it True, exactly as one would. A
                ' zero-length payload is not Nothing, so it passes the check above and raises both
                ' flags. It then decodes to an empty string that no arm's payload test accepts.
                ControlOneTime = True

                ' Each arm compares the whole topic string and only the first matching arm runs. A
                ' topic outside this list changes nothing beyond the two flags above.
                Select Case e.ApplicationMessage.Topic
                    ' The reset topic is rebuilt from ActiveControl1 for every message, so only
                    ' the controller currently selected there can reset. A reset from any other
                    ' controller matches no arm and is ignored. For example, a value of 4 listens
                    ' on F4T/C4/Res. Unlike the other arms, the payload must be exactly "True",
                    ' not merely contain it.
                    Case "F4T/C" & ActiveControl1.ToString & "/Res"
                        ' System Reset
                        If UTF8.GetString(e.ApplicationMessage.Payload) = "True" Then
                            ' Clearing FirstTime turns every Start, Stop, Pause, Resume, PAct and
                            ' CMode arm below into a no-op, and this handler never sets it back to
                            ' True. It is cleared before the table loop, so it stays cleared even
                            ' if a cell write below throws.
                            FirstTime = False
                            ' FirstTime2 is raised on each accepted reset and is neither read nor
                            ' cleared in this handler, so a repeated reset leaves it True, just as
                            ' a single reset does. It is set before the table loop, so it is
                            ' already True if a cell write throws.
                            FirstTime2 = True
                            ' Every cell of SavedValues is overwritten with a single space rather
                            ' than removed, so the table keeps its rows and columns through a
                            ' reset. An empty table skips both loops. If one assignment throws,
                            ' the Catch reports it and the cells not yet reached keep their old
                            ' values.
                            For i = 0 To SavedValues.Rows.Count - 1
                                ' VB evaluates the upper bound of a For loop once, when the loop
                                ' starts. With 3 rows and 4 columns, i runs from 0 to 2 and j from
                                ' 0 to 3, giving 12 cell writes done row by row. All four cells of
                                ' row 0 are written before any cell of row 1. The inner bound is
                                ' the column count, so every row gets the same number of writes.
                                For j = 0 To SavedValues.Columns.Count - 1
                                    ' Each cell gets the same one-character string, whatever it
                                    ' held before. After a reset, the cells no longer show which
                                    ' rows had data. A later test for an empty string will not
                                    ' match these cells, because they hold a space.
                                    SavedValues.Rows(i).Item(j) = " "
                                Next
                            Next
                        End If


                    ' StartNumber takes the controller number from the topic: C1 gives 1, C10
                    ' gives 10. A second start request overwrites the first if it arrives before
                    ' the value is read.
                    Case "F4T/C1/Start"
                        ' String.Contains is an ordinal, case-sensitive substring test. Any
                        ' payload holding "True" counts, "true" does not, and any other payload
                        ' leaves StartNumber unchanged.
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            ' Start requests are ignored once a reset has cleared FirstTime.
                            If FirstTime = True Then
                                ' With FirstTime True, payload "True" on this topic sets
                                ' StartNumber to 1. Because the test is a substring match,
                                ' "NotTrue" or "True" followed by a line break also sets it, while
                                ' "TRUE" or "1" does not. The payload is decoded before FirstTime
                                ' is checked, so a message arriving after a reset is still decoded
                                ' and then dropped.
                                StartNumber = 1
                            End If
                        End If

                    ' From here to C10, each Start arm repeats the C1 arm with its own number.
                    ' Suppose a C2 start and then a C1 start both arrive before StartNumber is
                    ' read. The field is left at 1, and nothing in this handler keeps the C2
                    ' request.
                    Case "F4T/C2/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 2

                            End If
                        End If

                    ' Only this arm writes 3 to StartNumber. The value written always equals the
                    ' digits after "C" in the topic, so the field holds a controller number from 1
                    ' to 10 whenever this handler was the last to set it.
                    Case "F4T/C3/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 3

                            End If
                        End If

                    ' A start for controller 4 is accepted whether or not ActiveControl1 is 4.
                    ' Only the reset arm depends on that selection; the Start arms name their
                    ' controller in a fixed string.
                    Case "F4T/C4/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 4

                            End If
                        End If

                    ' A repeated start from the same controller writes the same number again. Two
                    ' copies of an F4T/C5/Start message leave StartNumber at 5, exactly as one
                    ' would, so duplicates cannot be told apart here.
                    Case "F4T/C5/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 5

                            End If
                        End If

                    ' A payload holding both words, such as "False True", still contains "True"
                    ' and sets StartNumber to 6. Only the presence of the substring counts, not
                    ' its position or the text around it.
                    Case "F4T/C6/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 6

                            End If
                        End If
                    ' An empty payload decodes to an empty string, which cannot contain "True". An
                    ' empty message on F4T/C7/Start therefore leaves StartNumber unchanged,
                    ' although it has already raised both flags at the top.
                    Case "F4T/C7/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 7

                            End If
                        End If
                    ' The payload test runs before the FirstTime test, so a payload without "True"
                    ' never reaches the FirstTime check. With "True", the result still depends on
                    ' FirstTime: an F4T/C8/Start carrying "True" after a reset leaves StartNumber
                    ' as it was.
                    Case "F4T/C8/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 8

                            End If
                        End If
                    ' Topic matching uses whole strings under the project's Option Compare
                    ' setting, which is binary by default. Under that default, "F4T/C9/Start/" or
                    ' "f4t/c9/start" matches no arm and only raises the two flags.
                    Case "F4T/C9/Start"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StartNumber = 9

                            End If
                        End If
                    ' Select Case matches whole strings, so "F4T/C10/Start" never falls into the
                    ' C1 arm even though "C1" is a prefix of "C10".
                    Case "F4T/C10/Start"
                        ' Encoding.UTF8 replaces invalid byte sequences with replacement
                        ' characters instead of throwing. A malformed payload therefore passes or
                        ' fails the "True" test on whatever valid text it contains.
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ' StartNumber gets its highest value, 10, only from this arm. No
                                ' number is parsed out of the topic; each controller, the
                                ' two-digit one included, has its own literal arm.
                                StartNumber = 10

                            End If
                        End If
                    ' StopNumber follows the same rules as StartNumber: the latest controller
                    ' wins, and it is set only while FirstTime is True and the payload contains
                    ' "True". It is a separate field, so a start and a stop from different
                    ' controllers can both be pending at once.
                    Case "F4T/C1/Stop"
                        ' Start and Stop are recorded independently. A start and a stop from
                        ' controller 1 can leave StartNumber 1 and StopNumber 1 at once, and this
                        ' handler gives neither priority. Arrival order decides only which message
                        ' wrote its own field last.
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 1

                            End If
                        End If

                    ' Like the Start arms, the Stop arms from C2 to C10 repeat the C1 arm with
                    ' their own number. A stop on C2 followed by a stop on C9 leaves StopNumber at
                    ' 9.
                    Case "F4T/C2/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 2

                            End If
                        End If

                    ' A stop for controller 3 does not touch StartNumber. If StartNumber is
                    ' already 3, it stays 3 after the stop is recorded.
                    Case "F4T/C3/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 3

                            End If
                        End If

                    ' After a reset has cleared FirstTime, no stop from any controller is recorded
                    ' here, while the two flags at the top still rise for each such message.
                    Case "F4T/C4/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 4

                            End If
                        End If

                    Case "F4T/C5/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 5

                            End If
                        End If

                    ' There is exactly one Stop arm for each controller from 1 to 10. A topic
                    ' naming controller 0 or 11 matches none of them.
                    Case "F4T/C6/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 6

                            End If
                        End If
                    Case "F4T/C7/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 7

                            End If
                        End If
                    ' The test is case-sensitive, so the lower-case payload "true" does not
                    ' contain "True" and leaves StopNumber unchanged.
                    Case "F4T/C8/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 8

                            End If
                        End If
                    Case "F4T/C9/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 9
                            End If
                        End If
                    ' No arm writes 0 to StopNumber or clears it. Whatever value it held before
                    ' the first accepted stop stays until a stop with "True" arrives while
                    ' FirstTime is True.
                    Case "F4T/C10/Stop"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                StopNumber = 10

                            End If
                        End If

                    ' PauseNumber follows the same rules as StartNumber, in its own field.
                    Case "F4T/C1/Pause"
                        ' A pause from controller 1 with payload "True" sets PauseNumber to 1. A
                        ' later pause from controller 6 sets it to 6, and the earlier 1 is lost.
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 1

                            End If
                        End If
                    ' The Pause arms use the same FirstTime gate and substring test as the Start
                    ' arms. None of them reads or writes StartNumber or StopNumber.
                    Case "F4T/C2/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 2

                            End If
                        End If
                    Case "F4T/C3/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 3

                            End If
                        End If
                    ' A pause for controller 4 is recorded whatever StartNumber or StopNumber
                    ' currently hold. No arm here checks that a controller was started before it
                    ' can be paused.
                    Case "F4T/C4/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 4

                            End If
                        End If
                    Case "F4T/C5/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 5

                            End If
                        End If
                    ' A payload of "False" on F4T/C6/Pause does not contain "True", so PauseNumber
                    ' keeps its previous value rather than being cleared.
                    Case "F4T/C6/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 6

                            End If
                        End If
                    Case "F4T/C7/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 7

                            End If
                        End If
                    ' Two pauses from controller 8 in a row leave PauseNumber at 8, the same as
                    ' one pause.
                    Case "F4T/C8/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 8

                            End If
                        End If
                    Case "F4T/C9/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 9
                            End If
                        End If
                    ' PauseNumber gets its largest value, 10, only from this arm.
                    Case "F4T/C10/Pause"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                PauseNumber = 10

                            End If
                        End If
                    ' ResumeNumber has its own field, separate from PauseNumber. This handler does
                    ' not clear a pending pause when a resume arrives, so both can hold a
                    ' controller number at the same time.
                    Case "F4T/C1/Resume"
                        ' A pause from controller 2 followed by a resume from controller 2 leaves
                        ' PauseNumber 2 and ResumeNumber 2 side by side. Which one is acted on
                        ' first depends on the code that reads them, not on this handler.
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 1

                            End If
                        End If
                    ' A resume is recorded even if no pause was ever received for that controller.
                    ' ResumeNumber does not depend on PauseNumber here.
                    Case "F4T/C2/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 2

                            End If
                        End If
                    Case "F4T/C3/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 3

                            End If
                        End If
                    ' After a reset, a resume from controller 4 is dropped by the FirstTime check,
                    ' just as starts, stops and pauses are.
                    Case "F4T/C4/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 4

                            End If
                        End If
                    Case "F4T/C5/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 5

                            End If
                        End If
                    Case "F4T/C6/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 6

                            End If
                        End If
                    ' The Resume arms from C2 to C10 repeat the C1 arm with their own number. A
                    ' resume from 7 and then one from 3 leave ResumeNumber at 3.
                    Case "F4T/C7/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 7

                            End If
                        End If
                    Case "F4T/C8/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 8

                            End If
                        End If
                    Case "F4T/C9/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 9
                            End If
                        End If
                    ' Together, the Start, Stop, Pause and Resume arms give four separate fields.
                    ' Each holds only the latest accepted controller number for its own action.
                    Case "F4T/C10/Resume"
                        If UTF8.GetString(e.ApplicationMessage.Payload).Contains("True") Then
                            If FirstTime = True Then
                                ResumeNumber = 10

                            End If
                        End If
                    ' PAct carries a profile name, not a flag, so unlike the Start to Resume arms
                    ' its payload is not tested for "True".
                    Case "F4T/C1/PAct"
                        ' Both conditions must hold. After a reset has cleared FirstTime, profile
                        ' names are ignored. A set LocalProfileFlag sends control to the ElseIf
                        ' below instead.
                        If FirstTime = True And LocalProfileFlag = False Then
                            ' ActiveNumber and RemoteActiveProfile are set as a pair. A later PAct
                            ' message from another controller replaces both.
                            ActiveNumber = 1
                            ' str is declared inside this arm, so it lives only for this call.
                            ' Each PAct arm declares its own str and strParts.
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            ' '#' has no special meaning in this pattern, so the split is on a
                            ' literal '#'. "3#Ramp A" gives two parts, and "Ramp A" is kept. "Ramp
                            ' A" gives one part, and the whole text is kept.
                            strParts = Regex.Split(str, "#")
                            ' A prefix is stripped only when there is exactly one '#'. "a#b#c"
                            ' gives three parts, so the full text, hashes included, is stored.
                            If strParts.Length = 2 Then
                                ' "#Ramp" splits into "" and "Ramp", so "Ramp" is stored. "Ramp#"
                                ' splits into "Ramp" and "", so an empty name is stored. Only the
                                ' text after the single '#' is kept, whatever comes before it.
                                RemoteActiveProfile = strParts(1)
                            Else
                                ' Falls back to the whole decoded payload, the same text as str,
                                ' when there is no '#' or more than one.
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            ' While LocalProfileFlag is set, one PAct message from any controller
                            ' is dropped and the flag is cleared, so the next PAct message is
                            ' accepted. This branch also runs when FirstTime is False, so a reset
                            ' does not leave the flag pending.
                            LocalProfileFlag = False
                        End If
                    ' The PAct arms from C2 to C10 repeat the C1 logic with their own
                    ' ActiveNumber. An empty payload is not filtered out here, since no "True"
                    ' test applies. It splits into one empty part, so RemoteActiveProfile becomes
                    ' an empty string.
                    Case "F4T/C2/PAct"
                        ' VB's And evaluates both operands, so LocalProfileFlag is read even when
                        ' FirstTime is False. Because both operands are plain field reads, the
                        ' result is the same as it would be with AndAlso.
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 2
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If

                        ElseIf LocalProfileFlag = True Then
                            ' Suppose LocalProfileFlag is True when a PAct from controller 2
                            ' arrives. This line clears the flag, and ActiveNumber and
                            ' RemoteActiveProfile keep their old values. The next PAct from
                            ' controller 2 then sets ActiveNumber to 2 and stores its profile
                            ' name.
                            LocalProfileFlag = False
                        End If
                    ' When FirstTime and LocalProfileFlag are both False, neither branch runs. A
                    ' PAct message then changes nothing beyond the two flags at the top.
                    Case "F4T/C3/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 3
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C4/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 4
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            ' Regex.Split with a one-character literal pattern splits exactly at
                            ' each '#'. "a##b" gives three parts, "a", "" and "b", so the whole
                            ' text "a##b" is stored.
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C5/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 5
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                ' Whitespace around the '#' is kept. "5 # Soak" stores " Soak",
                                ' with its leading space.
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C6/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 6
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C7/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 7
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            ' ActiveNumber is written before the payload is split. If a later step
                            ' in this arm threw, ActiveNumber would already hold 7 while
                            ' RemoteActiveProfile kept the previous controller's name.
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C8/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 8
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            ' A payload that is only "#" splits into two empty parts.
                            ' RemoteActiveProfile becomes an empty string, and ActiveNumber is
                            ' still set to 8.
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C9/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ActiveNumber = 9
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If
                        ElseIf LocalProfileFlag = True Then
                            LocalProfileFlag = False
                        End If
                    Case "F4T/C10/PAct"
                        If FirstTime = True And LocalProfileFlag = False Then
                            ' ActiveNumber gets its largest value, 10, only from this arm. The
                            ' profile name stored alongside it follows the same split rule as in
                            ' every other PAct arm.
                            ActiveNumber = 10
                            Dim str As String = UTF8.GetString(e.ApplicationMessage.Payload)
                            Dim strParts() As String
                            strParts = Regex.Split(str, "#")
                            If strParts.Length = 2 Then
                                RemoteActiveProfile = strParts(1)
                            Else
                                RemoteActiveProfile = UTF8.GetString(e.ApplicationMessage.Payload)
                            End If

                        ElseIf LocalProfileFlag = True Then
                            ' This clear happens whichever controller's PAct arrives first while
                            ' the flag is set. Controller 10's message can consume a flag raised
                            ' while another controller was in use.
                            LocalProfileFlag = False
                        End If

                    ' CMode topics carry the loop number in their suffix. CMode1 to CMode4 set
                    ' ControlModeNumber to 1 to 4, and the controller number goes to
                    ' ControlNumber. For example, "F4T/C3/CMode2" with payload "Man" gives
                    ' ControlModeNumber 2, ControlMode 1 and ControlNumber 3.
                    Case "F4T/C1/CMode1"
                        ' The payload must equal "Auto", "Man" or "Off" exactly. These map to
                        ' ControlMode 0, 1 and 2. Any other payload leaves all three fields
                        ' unchanged.
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            ' Only an exact match counts here. "Auto " with a trailing space, or
                            ' "AUTO", falls through all three cases and leaves the mode fields as
                            ' they were.
                            Case "Auto"
                                ' Mode reports are ignored after a reset has cleared FirstTime.
                                ' MessageRXFlag is still raised.
                                If FirstTime = True Then
                                    ' The three fields are written together for one loop of one
                                    ' controller. The next CMode message, for any loop or
                                    ' controller, overwrites all three, so only the most recent
                                    ' mode change can be read back.
                                    ControlModeNumber = 1
                                    ' ControlMode is 0 for Auto; the Man and Off cases write 1 and
                                    ' 2. The value this handler writes is therefore always 0, 1 or
                                    ' 2.
                                    ControlMode = 0
                                    ControlNumber = 1
                                End If
                            ' A "Man" report differs from an "Auto" report only in ControlMode.
                            ' The loop number and the controller number written are the same.
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 1
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 1
                                End If
                        End Select
                        ' This repeats the assignment made at the top, so MessageRXFlag is already
                        ' True on this path. The arm ends with the flag True whether or not a mode
                        ' field changed.
                        MessageRXFlag = True
                    ' "F4T/C2/CMode1" with payload "Off" while FirstTime is True writes
                    ' ControlModeNumber 1, ControlMode 2 and ControlNumber 2.
                    Case "F4T/C2/CMode1"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 2
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 2
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 2
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C3/CMode1"

                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 3
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 3
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 3
                                End If
                        End Select
                        MessageRXFlag = True
                    ' The CMode arms have no LocalProfileFlag check and no "True" test; FirstTime
                    ' is their only gate. Controller 4's mode is accepted whatever ActiveControl1
                    ' holds.
                    Case "F4T/C4/CMode1"

                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 4
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 4
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 4
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C5/CMode1"

                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 5
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 5
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 5
                                End If
                        End Select
                        MessageRXFlag = True
                    ' All three fields are written together. A reader that takes all three with no
                    ' message handled between its reads gets the loop, mode and controller from
                    ' one report.
                    Case "F4T/C6/CMode1"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"

                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 6
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 6
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 6
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C7/CMode1"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 7
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 7
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 7
                                End If
                        End Select
                        MessageRXFlag = True
                    ' A CMode report for controller 8 does not touch StartNumber, StopNumber,
                    ' PauseNumber, ResumeNumber or ActiveNumber. The mode fields and the action
                    ' fields are independent.
                    Case "F4T/C8/CMode1"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 8
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 8
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 8
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C9/CMode1"

                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 9
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 9
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 9
                                End If
                        End Select
                        MessageRXFlag = True
                    ' ControlNumber reaches 10 only through the four C10 mode arms, one for each
                    ' loop number from 1 to 4.
                    Case "F4T/C10/CMode1"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 0
                                    ControlNumber = 10
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 1
                                    ControlNumber = 10
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 1
                                    ControlMode = 2
                                    ControlNumber = 10
                                End If
                        End Select
                        MessageRXFlag = True


                    ' CMode2 arms work like the CMode1 arms; only ControlModeNumber differs, and
                    ' it is 2 here.
                    Case "F4T/C1/CMode2"
                        ' "F4T/C1/CMode2" with "Auto" gives ControlModeNumber 2, ControlMode 0 and
                        ' ControlNumber 1. A following "F4T/C1/CMode1" with "Man" replaces all
                        ' three with 1, 1 and 1.
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"

                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 1
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 1
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 1
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C2/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"

                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 2
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 2
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 2
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C3/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 3
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 3
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 3
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C4/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 4
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 4
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 4
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C5/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 5
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 5
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 5
                                End If
                        End Select
                        MessageRXFlag = True
                    ' Reports for loops 1 and 2 of one controller share the same three fields. A
                    ' loop-2 report for controller 6 hides any earlier loop-1 report for it.
                    Case "F4T/C6/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 6
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 6
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 6
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C7/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 7
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 7
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 7
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C8/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 8
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 8
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 8
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C9/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 9
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 9
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 9
                                End If
                        End Select
                        MessageRXFlag = True
                    ' Among the CMode2 arms, this is the only one that writes ControlNumber 10.
                    Case "F4T/C10/CMode2"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 0
                                    ControlNumber = 10

                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 1
                                    ControlNumber = 10
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 2
                                    ControlMode = 2
                                    ControlNumber = 10
                                End If
                        End Select
                        MessageRXFlag = True
                    ' CMode3 arms work like the CMode1 arms, with ControlModeNumber 3.
                    Case "F4T/C1/CMode3"
                        ' With FirstTime True, payload "Man" on this topic gives ControlModeNumber
                        ' 3, ControlMode 1 and ControlNumber 1.
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 1
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 1
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 1
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C2/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 2
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 2
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 2
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C3/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 3
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 3
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 3
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C4/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 4
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 4
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 4
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C5/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 5
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 5
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 5
                                End If
                        End Select
                        MessageRXFlag = True
                    ' An "Off" from controller 6 on loop 3 is stored as 3, 2 and 6. It replaces
                    ' any earlier loop, mode and controller, whichever topic they came from.
                    Case "F4T/C6/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 6
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 6
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 6
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C7/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 7
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 7
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 7
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C8/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 8
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 8
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 8
                                End If
                        End Select
                        MessageRXFlag = True
                    Case "F4T/C9/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 9
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 9
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 9
                                End If
                        End Select
                        MessageRXFlag = True
                    ' This C10 arm has no MessageRXFlag assignment after its inner Select. The
                    ' flag is still True from the top of the method, so it ends in the same state
                    ' as the other CMode3 arms.
                    Case "F4T/C10/CMode3"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 0
                                    ControlNumber = 10
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 1
                                    ControlNumber = 10
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 3
                                    ControlMode = 2
                                    ControlNumber = 10
                                End If
                        End Select
                    ' CMode4 arms work like the CMode1 arms, with ControlModeNumber 4. They raise
                    ' no flag of their own and rely on MessageRXFlag having been set at the top of
                    ' the method.
                    Case "F4T/C1/CMode4"
                        ' "Off" on this topic with FirstTime True gives ControlModeNumber 4,
                        ' ControlMode 2 and ControlNumber 1. Four is the largest loop number any
                        ' topic here produces.
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 1
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 1
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 1
                                End If
                        End Select
                    Case "F4T/C2/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 2
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 2
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 2
                                End If
                        End Select
                    Case "F4T/C3/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 3
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 3
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 3
                                End If
                        End Select
                    Case "F4T/C4/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 4
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 4
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 4
                                End If
                        End Select
                    ' An unrecognised payload such as "Heat" on this topic matches none of the
                    ' three cases. No mode field changes, and both flags stay as the top of the
                    ' method set them.
                    Case "F4T/C5/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 5
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 5
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 5
                                End If
                        End Select
                    Case "F4T/C6/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 6
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 6
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 6
                                End If
                        End Select
                    Case "F4T/C7/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 7
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 7
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 7
                                End If
                        End Select
                    Case "F4T/C8/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 8
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 8
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 8
                                End If
                        End Select
                    ' After a reset, controller 9's loop-4 reports are decoded and compared but
                    ' not stored, because every case checks FirstTime.
                    Case "F4T/C9/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 9
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 9
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ControlNumber = 9
                                End If
                        End Select
                    ' This is the last arm of the outer Select. A topic such as "F4T/C1/CMode5"
                    ' matches no arm at all, because loop numbers above 4 have no case.
                    Case "F4T/C10/CMode4"
                        Select Case UTF8.GetString(e.ApplicationMessage.Payload)
                            Case "Auto"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 0
                                    ControlNumber = 10
                                End If
                            Case "Man"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 1
                                    ControlNumber = 10
                                End If
                            Case "Off"
                                If FirstTime = True Then
                                    ControlModeNumber = 4
                                    ControlMode = 2
                                    ' After this assignment, control leaves both Select blocks and
                                    ' the null test and reaches End Try. No arm does any further
                                    ' work after its own writes.
                                    ControlNumber = 10
                                End If
                        End Select
                End Select
            End If


        Catch ex As Exception
            ' Any exception, from decoding or from the table writes, is shown in a modal message
            ' box. MessageBox.Show blocks this handler until the user closes it. Fields assigned
            ' before the exception keep their new values.
            MessageBox.Show(ex.Message)

        End Try
    End Sub

End Class
