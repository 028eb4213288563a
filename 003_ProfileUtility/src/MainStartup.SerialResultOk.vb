Imports System.Drawing.Imaging
Imports System.Windows
Imports System.IO ' directory i/o
Imports Microsoft.Office.Interop
Imports System.Security.AccessControl
Imports System.Windows.Forms
Imports PdfSharp

Partial Public Class MainStartup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This method handles a successful result from the serial Modbus control. It refreshes the
    ''' screens and program status of the controller numbered by LastSerialComs. When the finished
    ''' check passes, it also moves LastSerialComs to the next controller and points the main view
    ''' at that controller.
    ''' </summary>
    Private Sub AxMbaxp51Serial_ResultOk(sender As Object, e As AxMBAXPLib._DMbaxpEvents_ResultOkEvent) Handles AxMbaxp51Serial.ResultOk

        ' mbaxp51Serial_ResultOK

        ComStatusLbl13.Visible = True
        ' The label is set before the handle check and the Try block. Because of that, it shows
        ' "Serial OK" on every ResultOk event, even one whose handle is 0 or whose processing
        ' later throws.
        ComStatusLbl13.Text = "Serial OK"
        ' Text, colour and visibility are set together on every event. Whatever another handler
        ' last wrote to ComStatusLbl13 is therefore replaced in full by the next successful serial
        ' result, and it stays green until other code changes it.
        ComStatusLbl13.ForeColor = System.Drawing.Color.DarkGreen
        ' The error flag is cleared on every ResultOk event, before any of the processing that
        ' follows.
        ComError13 = False
        ' Unit is the zero-based index handed to both update routines, and for LastSerialComs 1 to
        ' 50 it runs from 0 to 49. It is set only inside the first Select Case. When
        ' LastSerialComs matches no case, Unit keeps its default of 0, but no routine receives it.
        Dim Unit As Short
        ' Only ChangeMain.Address reads setup and mainScreen, on the advance path. On events where
        ' the finished flag is not -1, they keep their defaults and are never used.
        Dim setup As SetupInfo

        ' These defaults matter when GotoNext.Controller returns a number outside 1 to 50. No case
        ' below matches, so ChangeMain.Address still receives controller 1's screen and setup
        ' rather than an unassigned reference. For example, a return of 0 or 51 switches the main
        ' view to controller 1.
        setup = SetupInfo1

        Dim currentMenu As MenuMgr

        Dim guiUnits As String

        ' Every ControlMainN assigned below must be a Main1, because this one variable carries
        ' whichever controller's main screen is chosen for ChangeMain.Address.
        Dim mainScreen As Main1

        currentMenu = Menus
        ' This is the same fallback as for setup: controller 1's main screen is used when the next
        ' controller number matches no case below.
        mainScreen = ControlMain1
        guiUnits = ControlMain1.Units

        ' An exception from any call inside this block ends the handler with its message in a box.
        ' The remaining steps are skipped for that event, including the advance to the next
        ' controller and the main view switch. The status label above has already been set by then,
        ' so it still reads "Serial OK".
        Try

        ' A zero handle skips everything below. There is no display refresh, no profile status
        ' update and no advance, and the only effect of the event is the status label change
        ' above.
        If e.handle <> 0 Then
            ' A LastSerialComs of 0 is treated as controller 1. Without this step, 0 would match
            ' no case, no unit would be refreshed, and the advance check below would run without
            ' any update before it.
            If LastSerialComs = 0 Then
                ' The correction writes the field, not a local, so it persists: later events and
                ' the reflection lookup below both see 1. For example, with LastSerialComs 0,
                ' SerialComsFinished1 at 0 and a handle of 5, the handler takes case 1 with Unit
                ' 0, and both update routines receive handle 5.
                LastSerialComs = 1
            End If

            ' LastSerialComs is one-based and covers 1 to 50. A value outside that range matches
            ' no case and has no finished flag, so no unit is refreshed and nothing advances.
            Select Case LastSerialComs
                ' There are three outcomes for the flag in case 1. At 0, unit 0 is refreshed, and
                ' if the flag still reads 0 afterwards the advance check fails and controller 1
                ' stays selected. At -1, the refresh is skipped, the advance check passes, the
                ' flag is cleared and the link moves on. At any other value, such as 1, there is
                ' neither a refresh nor an advance, so the event changes only the status label and
                ' ComError13.
                Case 1
                    ' Only cases 1, 2 and 3 check their finished flag and skip the refresh when it
                    ' is not 0. Cases 4 to 50 always call both update routines when selected.
                    If SerialComsFinished1 = 0 Then

                        ' Unit is the zero-based form of the case number that is passed to both
                        ' update routines. Case N uses Unit N - 1, together with the controls and
                        ' flag that carry suffix N. For example, case 12 uses Unit 11 with
                        ' SetupInfo12, ControlMain12 and SerialComsFinished12.
                        Unit = 0

                        ' The finished flag for this unit is passed last, after the other
                        ' controls. Each call receives the same handle from this event, so the
                        ' refresh reads the result that raised ResultOk.
                        UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo1, ControlMain1,
                                                  IControl1, IAlarm1_1, IAlarm2_1, ILimit1, IProfile1_1, Itune1, Unit, ISetupGraph1,
                                                  IDataLogSetup1, IProfileEditor1, IVariables1, IAnalog1, IOpenLoop1, SerialComsFinished1)

                        ' The profile status update runs after the display refresh, with the same
                        ' handle and Unit. Profile1 and Alarm1 are passed here whichever unit is
                        ' selected.
                        ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime1, Alarm1, ControlMain1, IAlarm1_1, ILimit1, SetupInfo1, SerialComsFinished1)
                    End If

                ' Controller 2 uses the same gate as case 1: it is refreshed only while
                ' SerialComsFinished2 is 0. The advance check after the Select reads
                ' SerialComsFinished2 again through reflection once both routines have run, and
                ' the value it finds at that point decides whether the link moves on.
                Case 2
                    ' When the flag is -1, control goes straight to the advance check. A
                    ' controller already marked finished is therefore not refreshed again before
                    ' the link leaves it.
                    If SerialComsFinished2 = 0 Then

                        ' Unit 1 is controller 2's zero-based index. Any other number here would
                        ' pair controller 2's controls with a different unit number in both calls.
                        Unit = 1

                        ' Every controller-specific argument carries the suffix 2 or _2. If a case
                        ' is copied from another one without renumbering all of them, a single
                        ' refresh mixes two controllers' screens.
                        UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo2, ControlMain2,
                                       IControl2, IAlarm1_2, IAlarm2_2, ILimit2, IProfile1_2, Itune2, Unit, ISetupGraph2,
                                       IDataLogSetup2, IProfileEditor2, IVariables2, IAnalog2, IOpenLoop2, SerialComsFinished2)

                        ' ProfileTime2, ControlMain2, IAlarm1_2, ILimit2 and SetupInfo2 must match
                        ' the ones given to UpdateDisplays just above, because both calls describe
                        ' the same unit 1 on the same handle.
                        ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime2, Alarm1, ControlMain2, IAlarm1_2, ILimit2, SetupInfo2, SerialComsFinished2)

                    End If

                ' Take LastSerialComs 3 with SerialComsFinished3 at -1. Both routines are skipped,
                ' then the advance check clears SerialComsFinished3 to 0 and asks
                ' GotoNext.Controller(3) for the next number.
                Case 3
                    If SerialComsFinished3 = 0 Then

                        Unit = 2

                        ' UpdateDisplays receives SetupInfo3 and ControlMain3 here. That is the
                        ' same pair the second Select Case chooses when GotoNext.Controller
                        ' returns 3, so the screen refreshed and the screen shown after a switch
                        ' are the same object.
                        UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo3, ControlMain3,
                                              IControl3, IAlarm1_3, IAlarm2_3, ILimit3, IProfile1_3, Itune3, Unit, ISetupGraph3,
                                              IDataLogSetup3, IProfileEditor3, IVariables3, IAnalog3, IOpenLoop3, SerialComsFinished3)

                        ' If UpdateDisplays throws, this call is skipped and control jumps to the
                        ' Catch. For that event, neither the profile status nor the advance check
                        ' runs.
                        ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime3, Alarm1, ControlMain3, IAlarm1_3, ILimit3, SetupInfo3, SerialComsFinished3)

                    End If

                ' From this case on, the refresh runs without looking at SerialComsFinished4 or
                ' any later flag.
                Case 4

                    ' Case 4 refreshes even when SerialComsFinished4 is already -1, and the
                    ' advance check then sees -1 and moves on within the same event. For example,
                    ' with the flag at -1 and a handle of 7, the handler sets Unit 3, calls both
                    ' routines with handle 7, clears the flag and chooses the next controller.
                    Unit = 3

                    ' SerialComsFinished4 is passed as an argument, and it is the same field that
                    ' the advance check later reads by name.
                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo4, ControlMain4,
                                      IControl4, IAlarm1_4, IAlarm2_4, ILimit4, IProfile1_4, Itune4, Unit, ISetupGraph4,
                                      IDataLogSetup4, IProfileEditor4, IVariables4, IAnalog4, IOpenLoop4, SerialComsFinished4)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime4, Alarm1, ControlMain4, IAlarm1_4, ILimit4, SetupInfo4, SerialComsFinished4)

                Case 5

                    Unit = 4

                    ' All the per-controller state this handler touches lives in form fields
                    ' chosen by suffix. The only values it works out itself are Unit and the next
                    ' LastSerialComs.
                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo5, ControlMain5,
                                     IControl5, IAlarm1_5, IAlarm2_5, ILimit5, IProfile1_5, Itune5, Unit, ISetupGraph5,
                                     IDataLogSetup5, IProfileEditor5, IVariables5, IAnalog5, IOpenLoop5, SerialComsFinished5)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime5, Alarm1, ControlMain5, IAlarm1_5, ILimit5, SetupInfo5, SerialComsFinished5)

                Case 6

                    Unit = 5

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo6, ControlMain6,
                                     IControl6, IAlarm1_6, IAlarm2_6, ILimit6, IProfile1_6, Itune6, Unit, ISetupGraph6,
                                     IDataLogSetup6, IProfileEditor6, IVariables6, IAnalog6, IOpenLoop6, SerialComsFinished6)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime6, Alarm1, ControlMain6, IAlarm1_6, ILimit6, SetupInfo6, SerialComsFinished6)

                ' LastSerialComs is a form field, so the case taken here is whatever the previous
                ' advance stored. In this handler it changes only at the zero check and at the
                ' GotoNext.Controller call.
                Case 7

                    Unit = 6

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo7, ControlMain7,
                                     IControl7, IAlarm1_7, IAlarm2_7, ILimit7, IProfile1_7, Itune7, Unit, ISetupGraph7,
                                     IDataLogSetup7, IProfileEditor7, IVariables7, IAnalog7, IOpenLoop7, SerialComsFinished7)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime7, Alarm1, ControlMain7, IAlarm1_7, ILimit7, SetupInfo7, SerialComsFinished7)

                Case 8

                    Unit = 7

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo8, ControlMain8,
                                     IControl8, IAlarm1_8, IAlarm2_8, ILimit8, IProfile1_8, Itune8, Unit, ISetupGraph8,
                                     IDataLogSetup8, IProfileEditor8, IVariables8, IAnalog8, IOpenLoop8, SerialComsFinished8)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime8, Alarm1, ControlMain8, IAlarm1_8, ILimit8, SetupInfo8, SerialComsFinished8)

                Case 9

                    Unit = 8

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo9, ControlMain9,
                                     IControl9, IAlarm1_9, IAlarm2_9, ILimit9, IProfile1_9, Itune9, Unit, ISetupGraph9,
                                     IDataLogSetup9, IProfileEditor9, IVariables9, IAnalog9, IOpenLoop9, SerialComsFinished9)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime9, Alarm1, ControlMain9, IAlarm1_9, ILimit9, SetupInfo9, SerialComsFinished9)

                Case 10

                    Unit = 9

                    ' From case 10 on, the tuning control is written ITune rather than Itune.
                    ' Visual Basic names are case-insensitive, so the change of casing has no
                    ' effect.
                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo10, ControlMain10,
                                     IControl10, IAlarm1_10, IAlarm2_10, ILimit10, IProfile1_10, ITune10, Unit, ISetupGraph10,
                                     IDataLogSetup10, IProfileEditor10, IVariables10, IAnalog10, IOpenLoop10, SerialComsFinished10)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime10, Alarm1, ControlMain10, IAlarm1_10, ILimit10, SetupInfo10, SerialComsFinished10)

                Case 11

                    Unit = 10

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo11, ControlMain11,
                                     IControl11, IAlarm1_11, IAlarm2_11, ILimit11, IProfile1_11, ITune11, Unit, ISetupGraph11,
                                     IDataLogSetup11, IProfileEditor11, IVariables11, IAnalog11, IOpenLoop11, SerialComsFinished11)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime11, Alarm1, ControlMain11, IAlarm1_11, ILimit11, SetupInfo11, SerialComsFinished11)

                Case 12

                    Unit = 11

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo12, ControlMain12,
                                     IControl12, IAlarm1_12, IAlarm2_12, ILimit12, IProfile1_12, ITune12, Unit, ISetupGraph12,
                                     IDataLogSetup12, IProfileEditor12, IVariables12, IAnalog12, IOpenLoop12, SerialComsFinished12)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime12, Alarm1, ControlMain12, IAlarm1_12, ILimit12, SetupInfo12, SerialComsFinished12)

                Case 13

                    Unit = 12

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo13, ControlMain13,
                                     IControl13, IAlarm1_13, IAlarm2_13, ILimit13, IProfile1_13, ITune13, Unit, ISetupGraph13,
                                     IDataLogSetup13, IProfileEditor13, IVariables13, IAnalog13, IOpenLoop13, SerialComsFinished13)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime13, Alarm1, ControlMain13, IAlarm1_13, ILimit13, SetupInfo13, SerialComsFinished13)

                ' Select Case stops at the first match, so each ResultOk event refreshes at most
                ' one controller. While the link is on controller 14, this handler leaves the
                ' other controllers' screens unchanged until their turn.
                Case 14

                    Unit = 13

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo14, ControlMain14,
                                     IControl14, IAlarm1_14, IAlarm2_14, ILimit14, IProfile1_14, ITune14, Unit, ISetupGraph14,
                                     IDataLogSetup14, IProfileEditor14, IVariables14, IAnalog14, IOpenLoop14, SerialComsFinished14)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime14, Alarm1, ControlMain14, IAlarm1_14, ILimit14, SetupInfo14, SerialComsFinished14)

                Case 15

                    Unit = 14

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo15, ControlMain15,
                                     IControl15, IAlarm1_15, IAlarm2_15, ILimit15, IProfile1_15, ITune15, Unit, ISetupGraph15,
                                     IDataLogSetup15, IProfileEditor15, IVariables15, IAnalog15, IOpenLoop15, SerialComsFinished15)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime15, Alarm1, ControlMain15, IAlarm1_15, ILimit15, SetupInfo15, SerialComsFinished15)

                Case 16

                    Unit = 15

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo16, ControlMain16,
                                     IControl16, IAlarm1_16, IAlarm2_16, ILimit16, IProfile1_16, ITune16, Unit, ISetupGraph16,
                                     IDataLogSetup16, IProfileEditor16, IVariables16, IAnalog16, IOpenLoop16, SerialComsFinished16)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime16, Alarm1, ControlMain16, IAlarm1_16, ILimit16, SetupInfo16, SerialComsFinished16)

                Case 17

                    Unit = 16

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo17, ControlMain17,
                                     IControl17, IAlarm1_17, IAlarm2_17, ILimit17, IProfile1_17, ITune17, Unit, ISetupGraph17,
                                     IDataLogSetup17, IProfileEditor17, IVariables17, IAnalog17, IOpenLoop17, SerialComsFinished17)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime17, Alarm1, ControlMain17, IAlarm1_17, ILimit17, SetupInfo17, SerialComsFinished17)

                Case 18

                    Unit = 17

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo18, ControlMain18,
                                     IControl18, IAlarm1_18, IAlarm2_18, ILimit18, IProfile1_18, ITune18, Unit, ISetupGraph18,
                                     IDataLogSetup18, IProfileEditor18, IVariables18, IAnalog18, IOpenLoop18, SerialComsFinished18)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime18, Alarm1, ControlMain18, IAlarm1_18, ILimit18, SetupInfo18, SerialComsFinished18)

                Case 19

                    Unit = 18

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo19, ControlMain19,
                                     IControl19, IAlarm1_19, IAlarm2_19, ILimit19, IProfile1_19, ITune19, Unit, ISetupGraph19,
                                     IDataLogSetup19, IProfileEditor19, IVariables19, IAnalog19, IOpenLoop19, SerialComsFinished19)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime19, Alarm1, ControlMain19, IAlarm1_19, ILimit19, SetupInfo19, SerialComsFinished19)

                ' The check after this Select finds the finished flag by building the name
                ' SerialComsFinished followed by LastSerialComs. If a flag is renamed, the lookup
                ' finds no field and yields Nothing, which CShort turns into 0, so that controller
                ' never reads as finished.
                Case 20

                    Unit = 19

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo20, ControlMain20,
                                     IControl20, IAlarm1_20, IAlarm2_20, ILimit20, IProfile1_20, ITune20, Unit, ISetupGraph20,
                                     IDataLogSetup20, IProfileEditor20, IVariables20, IAnalog20, IOpenLoop20, SerialComsFinished20)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime20, Alarm1, ControlMain20, IAlarm1_20, ILimit20, SetupInfo20, SerialComsFinished20)

                Case 21

                    Unit = 20

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo21, ControlMain21,
                                     IControl21, IAlarm1_21, IAlarm2_21, ILimit21, IProfile1_21, ITune21, Unit, ISetupGraph21,
                                     IDataLogSetup21, IProfileEditor21, IVariables21, IAnalog21, IOpenLoop20, SerialComsFinished21)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime21, Alarm1, ControlMain21, IAlarm1_21, ILimit21, SetupInfo21, SerialComsFinished21)

                Case 22

                    Unit = 21

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo22, ControlMain22,
                                     IControl22, IAlarm1_22, IAlarm2_22, ILimit22, IProfile1_22, ITune22, Unit, ISetupGraph22,
                                     IDataLogSetup22, IProfileEditor22, IVariables22, IAnalog22, IOpenLoop20, SerialComsFinished22)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime22, Alarm1, ControlMain22, IAlarm1_22, ILimit22, SetupInfo22, SerialComsFinished22)

                Case 23

                    Unit = 22

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo23, ControlMain23,
                                     IControl23, IAlarm1_23, IAlarm2_23, ILimit23, IProfile1_23, ITune23, Unit, ISetupGraph23,
                                     IDataLogSetup23, IProfileEditor23, IVariables23, IAnalog23, IOpenLoop20, SerialComsFinished23)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime23, Alarm1, ControlMain23, IAlarm1_23, ILimit23, SetupInfo23, SerialComsFinished23)

                Case 24

                    Unit = 23

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo24, ControlMain24,
                                     IControl24, IAlarm1_24, IAlarm2_24, ILimit24, IProfile1_24, ITune24, Unit, ISetupGraph24,
                                     IDataLogSetup24, IProfileEditor24, IVariables24, IAnalog24, IOpenLoop20, SerialComsFinished24)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime24, Alarm1, ControlMain24, IAlarm1_24, ILimit24, SetupInfo24, SerialComsFinished24)

                Case 25

                    Unit = 24

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo25, ControlMain25,
                                     IControl25, IAlarm1_25, IAlarm2_25, ILimit25, IProfile1_25, ITune25, Unit, ISetupGraph25,
                                     IDataLogSetup25, IProfileEditor25, IVariables25, IAnalog25, IOpenLoop20, SerialComsFinished25)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime25, Alarm1, ControlMain25, IAlarm1_25, ILimit25, SetupInfo25, SerialComsFinished25)

                Case 26

                    Unit = 25

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo26, ControlMain26,
                                     IControl26, IAlarm1_26, IAlarm2_26, ILimit26, IProfile1_26, ITune26, Unit, ISetupGraph26,
                                     IDataLogSetup26, IProfileEditor26, IVariables26, IAnalog1, IOpenLoop20, SerialComsFinished26)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime26, Alarm1, ControlMain26, IAlarm1_26, ILimit26, SetupInfo26, SerialComsFinished26)

                Case 27

                    Unit = 26

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo27, ControlMain27,
                                     IControl27, IAlarm1_27, IAlarm2_27, ILimit27, IProfile1_27, ITune27, Unit, ISetupGraph27,
                                     IDataLogSetup27, IProfileEditor27, IVariables27, IAnalog1, IOpenLoop20, SerialComsFinished27)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime27, Alarm1, ControlMain27, IAlarm1_27, ILimit27, SetupInfo27, SerialComsFinished27)

                Case 28

                    Unit = 27

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo28, ControlMain28,
                                     IControl28, IAlarm1_28, IAlarm2_28, ILimit28, IProfile1_28, ITune28, Unit, ISetupGraph28,
                                     IDataLogSetup28, IProfileEditor28, IVariables28, IAnalog1, IOpenLoop20, SerialComsFinished28)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime28, Alarm1, ControlMain28, IAlarm1_28, ILimit28, SetupInfo28, SerialComsFinished28)

                Case 29

                    Unit = 28

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo29, ControlMain29,
                                     IControl29, IAlarm1_29, IAlarm2_29, ILimit29, IProfile1_29, ITune29, Unit, ISetupGraph29,
                                     IDataLogSetup29, IProfileEditor29, IVariables29, IAnalog1, IOpenLoop20, SerialComsFinished29)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime29, Alarm1, ControlMain29, IAlarm1_29, ILimit29, SetupInfo29, SerialComsFinished29)

                ' The Case labels are compared with a number and must stay unique. If a label is
                ' duplicated, its value runs only the first matching case, and the second never
                ' runs.
                Case 30

                    Unit = 29

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo30, ControlMain30,
                                     IControl30, IAlarm1_30, IAlarm2_30, ILimit30, IProfile1_30, ITune30, Unit, ISetupGraph30,
                                     IDataLogSetup30, IProfileEditor30, IVariables30, IAnalog1, IOpenLoop20, SerialComsFinished30)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime30, Alarm1, ControlMain30, IAlarm1_30, ILimit30, SetupInfo30, SerialComsFinished30)

                Case 31

                    Unit = 30

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo31, ControlMain31,
                                     IControl31, IAlarm1_31, IAlarm2_31, ILimit31, IProfile1_31, ITune31, Unit, ISetupGraph31,
                                     IDataLogSetup31, IProfileEditor31, IVariables31, IAnalog1, IOpenLoop20, SerialComsFinished31)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime31, Alarm1, ControlMain31, IAlarm1_31, ILimit31, SetupInfo31, SerialComsFinished31)

                Case 32

                    Unit = 31

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo32, ControlMain32,
                                     IControl32, IAlarm1_32, IAlarm2_32, ILimit32, IProfile1_32, ITune32, Unit, ISetupGraph32,
                                     IDataLogSetup32, IProfileEditor32, IVariables32, IAnalog1, IOpenLoop20, SerialComsFinished32)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime32, Alarm1, ControlMain32, IAlarm1_32, ILimit32, SetupInfo32, SerialComsFinished32)

                Case 33

                    Unit = 32

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo33, ControlMain33,
                                     IControl33, IAlarm1_33, IAlarm2_33, ILimit33, IProfile1_33, ITune33, Unit, ISetupGraph33,
                                     IDataLogSetup33, IProfileEditor33, IVariables33, IAnalog1, IOpenLoop20, SerialComsFinished33)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime33, Alarm1, ControlMain33, IAlarm1_33, ILimit33, SetupInfo33, SerialComsFinished33)

                Case 34

                    Unit = 33

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo34, ControlMain34,
                                     IControl34, IAlarm1_34, IAlarm2_34, ILimit34, IProfile1_34, ITune34, Unit, ISetupGraph34,
                                     IDataLogSetup34, IProfileEditor34, IVariables34, IAnalog1, IOpenLoop20, SerialComsFinished34)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime34, Alarm1, ControlMain34, IAlarm1_34, ILimit34, SetupInfo34, SerialComsFinished34)

                ' A controller added beyond 50 needs a case here, a case in the second Select, and
                ' a SerialComsFinished field with the matching suffix. Without a case here, its
                ' number is never refreshed. Without one in the second Select, the main view falls
                ' back to controller 1's screen and setup.
                Case 35

                    Unit = 34

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo35, ControlMain35,
                                     IControl35, IAlarm1_35, IAlarm2_35, ILimit35, IProfile1_35, ITune35, Unit, ISetupGraph35,
                                     IDataLogSetup35, IProfileEditor35, IVariables35, IAnalog1, IOpenLoop20, SerialComsFinished35)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime35, Alarm1, ControlMain35, IAlarm1_35, ILimit35, SetupInfo35, SerialComsFinished35)

                Case 36

                    Unit = 35

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo36, ControlMain36,
                                     IControl36, IAlarm1_36, IAlarm2_36, ILimit36, IProfile1_36, ITune36, Unit, ISetupGraph36,
                                     IDataLogSetup36, IProfileEditor36, IVariables36, IAnalog1, IOpenLoop20, SerialComsFinished36)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime36, Alarm1, ControlMain36, IAlarm1_36, ILimit36, SetupInfo36, SerialComsFinished36)

                Case 37

                    Unit = 36

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo37, ControlMain37,
                                     IControl37, IAlarm1_37, IAlarm2_37, ILimit37, IProfile1_37, ITune37, Unit, ISetupGraph37,
                                     IDataLogSetup37, IProfileEditor37, IVariables37, IAnalog1, IOpenLoop20, SerialComsFinished37)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime37, Alarm1, ControlMain37, IAlarm1_37, ILimit37, SetupInfo37, SerialComsFinished37)

                Case 38

                    Unit = 37

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo38, ControlMain38,
                                     IControl38, IAlarm1_38, IAlarm2_38, ILimit38, IProfile1_38, ITune38, Unit, ISetupGraph38,
                                     IDataLogSetup38, IProfileEditor38, IVariables38, IAnalog1, IOpenLoop20, SerialComsFinished38)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime38, Alarm1, ControlMain38, IAlarm1_38, ILimit38, SetupInfo38, SerialComsFinished38)

                Case 39

                    Unit = 38

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo39, ControlMain39,
                                     IControl39, IAlarm1_39, IAlarm2_39, ILimit39, IProfile1_39, ITune39, Unit, ISetupGraph39,
                                     IDataLogSetup39, IProfileEditor39, IVariables39, IAnalog1, IOpenLoop20, SerialComsFinished39)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime39, Alarm1, ControlMain39, IAlarm1_39, ILimit39, SetupInfo39, SerialComsFinished39)

                ' The lookup builds the field name from the plain decimal text of LastSerialComs.
                ' A value of 40 therefore finds SerialComsFinished40, and single-digit controllers
                ' use names with no leading zero, such as SerialComsFinished4.
                Case 40

                    Unit = 39

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo40, ControlMain40,
                                     IControl40, IAlarm1_40, IAlarm2_40, ILimit40, IProfile1_40, ITune40, Unit, ISetupGraph40,
                                     IDataLogSetup40, IProfileEditor40, IVariables40, IAnalog1, IOpenLoop20, SerialComsFinished40)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime40, Alarm1, ControlMain40, IAlarm1_40, ILimit40, SetupInfo40, SerialComsFinished40)

                Case 41

                    Unit = 40

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo41, ControlMain41,
                                     IControl41, IAlarm1_41, IAlarm2_41, ILimit41, IProfile1_41, ITune41, Unit, ISetupGraph41,
                                     IDataLogSetup41, IProfileEditor41, IVariables41, IAnalog1, IOpenLoop20, SerialComsFinished41)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime41, Alarm1, ControlMain41, IAlarm1_41, ILimit41, SetupInfo41, SerialComsFinished41)

                Case 42

                    Unit = 41

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo42, ControlMain42,
                                     IControl42, IAlarm1_42, IAlarm2_42, ILimit42, IProfile1_42, ITune42, Unit, ISetupGraph42,
                                     IDataLogSetup42, IProfileEditor42, IVariables42, IAnalog1, IOpenLoop20, SerialComsFinished42)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime42, Alarm1, ControlMain42, IAlarm1_42, ILimit42, SetupInfo42, SerialComsFinished42)

                ' Take SerialComsFinished44. While it is 0 both before and after the refresh, the
                ' link stays on 44 and each ResultOk refreshes it again. Once something sets the
                ' flag to -1, the next event refreshes 44 one last time, then clears the flag and
                ' advances.
                Case 43

                    Unit = 42

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo43, ControlMain43,
                                     IControl43, IAlarm1_43, IAlarm2_43, ILimit43, IProfile1_43, ITune43, Unit, ISetupGraph43,
                                     IDataLogSetup43, IProfileEditor43, IVariables43, IAnalog1, IOpenLoop20, SerialComsFinished43)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime43, Alarm1, ControlMain43, IAlarm1_43, ILimit43, SetupInfo43, SerialComsFinished43)

                Case 44

                    Unit = 43

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo44, ControlMain44,
                                     IControl44, IAlarm1_44, IAlarm2_44, ILimit44, IProfile1_44, ITune44, Unit, ISetupGraph44,
                                     IDataLogSetup44, IProfileEditor44, IVariables44, IAnalog1, IOpenLoop20, SerialComsFinished44)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime44, Alarm1, ControlMain44, IAlarm1_44, ILimit44, SetupInfo44, SerialComsFinished44)

                ' With LastSerialComs 45 and its flag at -1, the handler sets Unit 44, calls both
                ' routines, clears the flag, and lets GotoNext.Controller(45) choose the next
                ' controller. A return of 46 switches the main view to ControlMain46 with
                ' SetupInfo46.
                Case 45

                    Unit = 44

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo45, ControlMain45,
                                     IControl45, IAlarm1_45, IAlarm2_45, ILimit45, IProfile1_45, ITune45, Unit, ISetupGraph45,
                                     IDataLogSetup45, IProfileEditor45, IVariables45, IAnalog1, IOpenLoop20, SerialComsFinished45)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime45, Alarm1, ControlMain45, IAlarm1_45, ILimit45, SetupInfo45, SerialComsFinished45)

                Case 46

                    Unit = 45

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo46, ControlMain46,
                                     IControl46, IAlarm1_46, IAlarm2_46, ILimit46, IProfile1_46, ITune46, Unit, ISetupGraph46,
                                     IDataLogSetup46, IProfileEditor46, IVariables46, IAnalog1, IOpenLoop20, SerialComsFinished46)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime46, Alarm1, ControlMain46, IAlarm1_46, ILimit46, SetupInfo46, SerialComsFinished46)

                Case 47

                    Unit = 46

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo47, ControlMain47,
                                     IControl47, IAlarm1_47, IAlarm2_47, ILimit47, IProfile1_47, ITune47, Unit, ISetupGraph47,
                                     IDataLogSetup47, IProfileEditor47, IVariables47, IAnalog1, IOpenLoop20, SerialComsFinished47)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime47, Alarm1, ControlMain47, IAlarm1_47, ILimit47, SetupInfo47, SerialComsFinished47)

                Case 48

                    Unit = 47

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo48, ControlMain48,
                                     IControl48, IAlarm1_48, IAlarm2_48, ILimit48, IProfile1_48, ITune48, Unit, ISetupGraph48,
                                     IDataLogSetup48, IProfileEditor48, IVariables48, IAnalog1, IOpenLoop20, SerialComsFinished48)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime48, Alarm1, ControlMain48, IAlarm1_48, ILimit48, SetupInfo48, SerialComsFinished48)

                Case 49

                    Unit = 48

                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo49, ControlMain49,
                                     IControl49, IAlarm1_49, IAlarm2_49, ILimit49, IProfile1_49, ITune49, Unit, ISetupGraph49,
                                     IDataLogSetup49, IProfileEditor49, IVariables49, IAnalog1, IOpenLoop20, SerialComsFinished49)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime49, Alarm1, ControlMain49, IAlarm1_49, ILimit49, SetupInfo49, SerialComsFinished49)

                Case 50

                    ' Unit 49 is the highest index this handler ever passes, matching the upper
                    ' limit of fifty controllers.
                    Unit = 49

                    ' After this case the Select ends. The advance check that follows runs for
                    ' every LastSerialComs value, whether or not a case matched.
                    UpdateGUI.UpdateDisplays(AxMbaxp51Serial, e.handle, SetupInfo50, ControlMain50,
                                     IControl50, IAlarm1_50, IAlarm2_50, ILimit50, IProfile1_50, ITune50, Unit, ISetupGraph50,
                                     IDataLogSetup50, IProfileEditor50, IVariables50, IAnalog1, IOpenLoop20, SerialComsFinished50)

                    ProfileSerialGUI.UpdateProfileStatus(Profile1, AxMbaxp51Serial, e.handle, Unit, ProfileTime50, Alarm1, ControlMain50, IAlarm1_50, ILimit50, SetupInfo50, SerialComsFinished50)
            End Select

            ' The advance to the next controller depends on the finished flag of the controller
            ' just handled (SerialComsFinished2 for LastSerialComs 2). Nothing moves on until that
            ' flag reads -1. While it holds any other value, LastSerialComs keeps its number and
            ' the same controller is handled again on the next ResultOk event.
            If CShort(GetType(MainStartup).GetField("SerialComsFinished" & LastSerialComs)?.GetValue(Nothing)) = -1 Then
                ' The flag is cleared as the link moves on, so the controller's next turn is a new
                ' pass (cases 1 to 3 refresh only while it is 0).
                GetType(MainStartup).GetField("SerialComsFinished" & LastSerialComs).SetValue(Nothing, 0S)
                LastSerialComs = LastSerialComs
                ' GotoNext.Controller decides which controller is polled next. Its return value is
                ' stored back in LastSerialComs, so the next ResultOk event enters the matching
                ' case above.
                LastSerialComs = GotoNext.Controller(LastSerialComs)
                ' This selection mirrors the one above, but it only picks the main screen and
                ' setup to show. No unit is refreshed here.
                Select Case LastSerialComs
                    ' Case 1 repeats the defaults set before the Try, so a return of 1 and a
                    ' return outside 1 to 50 give the same main view. If GotoNext.Controller
                    ' returns the number it was given, the link stays on that controller. Because
                    ' its flag has just been cleared to 0, the next event treats it as a new pass.
                    Case 1
                        mainScreen = ControlMain1
                        setup = SetupInfo1
                    ' Each case assigns mainScreen and setup as a pair with the same suffix.
                    ' ChangeMain.Address receives both, so a mismatched pair would show one
                    ' controller's screen with another controller's setup.
                    Case 2
                        mainScreen = ControlMain2
                        setup = SetupInfo2
                    Case 3
                        mainScreen = ControlMain3
                        setup = SetupInfo3
                    Case 4
                        mainScreen = ControlMain4
                        setup = SetupInfo4
                    Case 5
                        mainScreen = ControlMain5
                        setup = SetupInfo5
                    Case 6
                        mainScreen = ControlMain6
                        setup = SetupInfo6
                    Case 7
                        mainScreen = ControlMain7
                        setup = SetupInfo7
                    Case 8
                        mainScreen = ControlMain8
                        setup = SetupInfo8
                    Case 9
                        mainScreen = ControlMain9
                        setup = SetupInfo9
                    ' Suppose GotoNext.Controller(9) returns 10. ChangeMain.Address is then called
                    ' with ControlMain10, SetupInfo10 and Offset, and the next ResultOk enters
                    ' case 10 of the first Select with Unit 9.
                    Case 10
                        mainScreen = ControlMain10
                        setup = SetupInfo10
                    Case 11
                        mainScreen = ControlMain11
                        setup = SetupInfo11
                    Case 12
                        mainScreen = ControlMain12
                        setup = SetupInfo12
                    Case 13
                        mainScreen = ControlMain13
                        setup = SetupInfo13
                    Case 14
                        mainScreen = ControlMain14
                        setup = SetupInfo14
                    Case 15
                        mainScreen = ControlMain15
                        setup = SetupInfo15
                    Case 16
                        mainScreen = ControlMain16
                        setup = SetupInfo16
                    Case 17
                        mainScreen = ControlMain17
                        setup = SetupInfo17
                    Case 18
                        mainScreen = ControlMain18
                        setup = SetupInfo18
                    Case 19
                        mainScreen = ControlMain19
                        setup = SetupInfo19
                    Case 20
                        mainScreen = ControlMain20
                        setup = SetupInfo20
                    Case 21
                        mainScreen = ControlMain21
                        setup = SetupInfo21
                    Case 22
                        mainScreen = ControlMain22
                        setup = SetupInfo22
                    Case 23
                        mainScreen = ControlMain23
                        setup = SetupInfo23
                    Case 24
                        mainScreen = ControlMain24
                        setup = SetupInfo24
                    Case 25
                        mainScreen = ControlMain25
                        setup = SetupInfo25
                    Case 26
                        mainScreen = ControlMain26
                        setup = SetupInfo26
                    Case 27
                        mainScreen = ControlMain27
                        setup = SetupInfo27
                    Case 28
                        mainScreen = ControlMain28
                        setup = SetupInfo28
                    Case 29
                        mainScreen = ControlMain29
                        setup = SetupInfo29
                    ' The screens chosen here are the same ControlMainN objects that the first
                    ' Select refreshes. The view shown after a switch is therefore the one that
                    ' later events keep updating.
                    Case 30
                        mainScreen = ControlMain30
                        setup = SetupInfo30
                    Case 31
                        mainScreen = ControlMain31
                        setup = SetupInfo31
                    Case 32
                        mainScreen = ControlMain32
                        setup = SetupInfo32
                    Case 33
                        mainScreen = ControlMain33
                        setup = SetupInfo33
                    Case 34
                        mainScreen = ControlMain34
                        setup = SetupInfo34
                    Case 35
                        mainScreen = ControlMain35
                        setup = SetupInfo35
                    Case 36
                        mainScreen = ControlMain36
                        setup = SetupInfo36
                    Case 37
                        mainScreen = ControlMain37
                        setup = SetupInfo37
                    Case 38
                        mainScreen = ControlMain38
                        setup = SetupInfo38
                    Case 39
                        mainScreen = ControlMain39
                        setup = SetupInfo39
                    Case 40
                        mainScreen = ControlMain40
                        setup = SetupInfo40
                    Case 41
                        mainScreen = ControlMain41
                        setup = SetupInfo41
                    Case 42
                        mainScreen = ControlMain42
                        setup = SetupInfo42
                    Case 43
                        mainScreen = ControlMain43
                        setup = SetupInfo43
                    Case 44
                        mainScreen = ControlMain44
                        setup = SetupInfo44
                    Case 45
                        mainScreen = ControlMain45
                        setup = SetupInfo45
                    Case 46
                        mainScreen = ControlMain46
                        setup = SetupInfo46
                    Case 47
                        mainScreen = ControlMain47
                        setup = SetupInfo47
                    Case 48
                        mainScreen = ControlMain48
                        setup = SetupInfo48
                    Case 49
                        mainScreen = ControlMain49
                        setup = SetupInfo49
                    ' 50 is the highest number with its own screen here. For any larger return,
                    ' ChangeMain.Address still runs with controller 1's defaults, while
                    ' LastSerialComs keeps the larger number.
                    Case 50
                        mainScreen = ControlMain50
                        setup = SetupInfo50
                End Select
                ' The main view is switched only after LastSerialComs has been advanced. That way
                ' the screen and setup passed here belong to the controller that will be polled
                ' next, not the one just handled. Offset is passed through unchanged.
                ChangeMain.Address(AxMbaxp51Serial, mainScreen, setup, Offset)
                ' AddNewF4T is cleared only on this path, after a switch of the main view. While the
                ' current controller's finished flag stays other than -1, this handler leaves it set.
                If AddNewF4T Then
                    ' The flag is cleared only after ChangeMain.Address has returned. If that call
                    ' throws, AddNewF4T stays set and the Catch below shows the message.
                    AddNewF4T = False
                End If
            End If
        End If

        Catch ex As Exception
            ' Only the message is shown, in a modal box on the UI thread, and the handler then
            ' returns. Steps completed before the throw are not undone. For example, if
            ' ChangeMain.Address fails, the old controller's finished flag has already been
            ' cleared and LastSerialComs has already advanced, so the next event starts on the new
            ' controller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
