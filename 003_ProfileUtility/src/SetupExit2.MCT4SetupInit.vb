' Copies the choices made on the MCT4Setup form into the shared SetupInfoTemp record, then uses
' that record to set the captions and visibility of controls on ControlMain, DataLogSetup,
' ProfileEditor, Alarm1, Alarm2, SetupGraph and one F4T tab page. MC4TInit works in three stages.
' It first copies combo, label, text box and check box values into SetupInfoTemp, and copies units
' into ControlMain. It then calls MCT4Set.Labels. Finally it drives event, alarm, setpoint and
' chart displays from SetupInfoTemp. The display stages read fields written in the copy stage, so
' that order must be kept. Some blocks run twice, and where they do, the later pass sets the final
' state.
Imports MQTTnet.Client.Options
Imports Profile.Utility.DataLogSettings
Imports Profile.Utility.SetupExit2
Imports Profile.Utility.MainStartup
Imports System.Math
Imports System.Drawing.Drawing2D
Imports PdfSharp.Pdf.Filters
Imports Profile.Utility.F3000
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Profile.Utility.SetupF4t
Imports System.Net.WebRequestMethods
Imports Profile.Utility.Main1

Partial Public Class SetupExit2

    ''' <summary>
    ''' The parameters carry the working SetupInfoTemp record, the main control form, the setup
    ''' forms and the data log settings. Other forms, such as ProfileEditor, Alarm1, Alarm2,
    ''' SetupGraph, Setup and F4T1 to F4T50, are reached by name rather than through parameters.
    ''' Nothing is returned, and every result is a change to SetupInfoTemp or to controls on those
    ''' forms.
    ''' </summary>
    Public Shared Sub MC4TInit(SetupInfoTemp As SetupInfo, ControlMain As Main1, MCT4Setup As MCT4Setup, ControlForm As Control1, DataLogSetup As DataLogSetup, DataLogSettingsTemp As DataLogSettings)

        ' SelectedIndex is -1 when no item is chosen. The Select Case further down has cases for 0
        ' to 4 only, so -1 or any index above 4 copies no zone or PV names and leaves the earlier
        ' ones in SetupInfoTemp.
        SetupInfoTemp.MCT4Config = MCT4Setup.CtrlTypeCmBx.SelectedIndex
        ' Zone buttons 4 to 6 are marked "NO" whatever configuration was chosen, and this method
        ' never sets them to anything else.
        SetupInfoTemp.ZoneButton4 = "NO"
        SetupInfoTemp.ZoneButton5 = "NO"
        SetupInfoTemp.ZoneButton6 = "NO"

        ' Cascade is cleared in two places, the Setup flag and the SetupInfoTemp copy. Both end up
        ' false on every call, even for configurations 1 and 3, which still store a cascade inner
        ' name further down.
        Setup.Cascade1 = False
        SetupInfoTemp.CascadeUsed1 = False

        Setup.Cascade2 = False
        SetupInfoTemp.CascadeUsed2 = False

        ' Units go from the MCT4Setup unit labels into ControlMain first and are then copied from
        ' ControlMain into SetupInfoTemp, so both hold the same text after these six lines.
        ControlMain.ProfileUnits1 = MCT4Setup.CntrlUnitLbl1.Text
        ControlMain.ProfileUnits2 = MCT4Setup.CntrlUnitLbl2.Text
        ControlMain.ProfileUnits3 = MCT4Setup.CntrlUnitLbl3.Text

        SetupInfoTemp.ProfileUnits1 = ControlMain.ProfileUnits1
        SetupInfoTemp.ProfileUnits2 = ControlMain.ProfileUnits2
        SetupInfoTemp.ProfileUnits3 = ControlMain.ProfileUnits3

        ' Loop types come straight from the three loop labels and are copied for all three loops
        ' whatever configuration index was selected.
        SetupInfoTemp.LoopType1 = MCT4Setup.LoopLbl1.Text
        SetupInfoTemp.LoopType2 = MCT4Setup.LoopLbl2.Text
        SetupInfoTemp.LoopType3 = MCT4Setup.LoopLbl3.Text

        ' Unit and LoopUnits get the same label text as ProfileUnits, so for each index all three
        ' fields agree once this block has run. Unit2 is read again near the end to reset
        ' ControlMain.ProfileUnits2.
        SetupInfoTemp.Unit1 = MCT4Setup.CntrlUnitLbl1.Text
        SetupInfoTemp.Unit2 = MCT4Setup.CntrlUnitLbl2.Text
        SetupInfoTemp.Unit3 = MCT4Setup.CntrlUnitLbl3.Text

        SetupInfoTemp.LoopUnits1 = MCT4Setup.CntrlUnitLbl1.Text
        SetupInfoTemp.LoopUnits2 = MCT4Setup.CntrlUnitLbl2.Text
        SetupInfoTemp.LoopUnits3 = MCT4Setup.CntrlUnitLbl3.Text

        ' The PV numbers flow the other way, from ControlMain into SetupInfoTemp, so ControlMain
        ' must already hold them when this method is called.
        SetupInfoTemp.PV1Number = ControlMain.PV1Number
        SetupInfoTemp.PV2Number = ControlMain.PV2Number
        SetupInfoTemp.PV3Number = ControlMain.PV3Number

        Try 'Change indicator tab text to match Profile name
            ' F4tNumber selects one of fifty tab pages, F4T1 to F4T50, and only that page gets the
            ' profile name as its text. A number outside 1 to 50 matches no case and changes
            ' nothing. Any exception is caught and ignored, so a failure here does not stop the
            ' rest of the setup.
            Select Case SetupInfoTemp.F4tNumber
                Case Is = 1
                    F4T1.Text = SetupInfoTemp.F4tName
                Case Is = 2
                    F4T2.Text = SetupInfoTemp.F4tName
                Case Is = 3
                    F4T3.Text = SetupInfoTemp.F4tName
                Case Is = 4
                    F4T4.Text = SetupInfoTemp.F4tName
                Case Is = 5
                    F4T5.Text = SetupInfoTemp.F4tName
                Case Is = 6
                    F4T6.Text = SetupInfoTemp.F4tName
                Case Is = 7
                    F4T7.Text = SetupInfoTemp.F4tName
                Case Is = 8
                    F4T8.Text = SetupInfoTemp.F4tName
                Case Is = 9
                    F4T9.Text = SetupInfoTemp.F4tName
                Case Is = 10
                    F4T10.Text = SetupInfoTemp.F4tName
                Case Is = 11
                    F4T11.Text = SetupInfoTemp.F4tName
                Case Is = 12
                    F4T12.Text = SetupInfoTemp.F4tName
                Case Is = 13
                    F4T13.Text = SetupInfoTemp.F4tName
                Case Is = 14
                    F4T14.Text = SetupInfoTemp.F4tName
                Case Is = 15
                    F4T15.Text = SetupInfoTemp.F4tName
                Case Is = 16
                    F4T16.Text = SetupInfoTemp.F4tName
                Case Is = 17
                    F4T17.Text = SetupInfoTemp.F4tName
                Case Is = 18
                    F4T18.Text = SetupInfoTemp.F4tName
                Case Is = 19
                    F4T19.Text = SetupInfoTemp.F4tName
                Case Is = 20
                    F4T20.Text = SetupInfoTemp.F4tName
                Case Is = 21
                    F4T21.Text = SetupInfoTemp.F4tName
                Case Is = 22
                    F4T22.Text = SetupInfoTemp.F4tName
                Case Is = 23
                    F4T23.Text = SetupInfoTemp.F4tName
                Case Is = 24
                    F4T24.Text = SetupInfoTemp.F4tName
                Case Is = 25
                    F4T25.Text = SetupInfoTemp.F4tName
                Case Is = 26
                    F4T26.Text = SetupInfoTemp.F4tName
                Case Is = 27
                    F4T27.Text = SetupInfoTemp.F4tName
                Case Is = 28
                    F4T28.Text = SetupInfoTemp.F4tName
                Case Is = 29
                    F4T29.Text = SetupInfoTemp.F4tName
                Case Is = 30
                    F4T30.Text = SetupInfoTemp.F4tName
                Case Is = 31
                    F4T31.Text = SetupInfoTemp.F4tName
                Case Is = 32
                    F4T32.Text = SetupInfoTemp.F4tName
                Case Is = 33
                    F4T33.Text = SetupInfoTemp.F4tName
                Case Is = 34
                    F4T34.Text = SetupInfoTemp.F4tName
                Case Is = 35
                    F4T35.Text = SetupInfoTemp.F4tName
                Case Is = 36
                    F4T36.Text = SetupInfoTemp.F4tName
                Case Is = 37
                    F4T37.Text = SetupInfoTemp.F4tName
                Case Is = 38
                    F4T38.Text = SetupInfoTemp.F4tName
                Case Is = 39
                    F4T39.Text = SetupInfoTemp.F4tName
                Case Is = 40
                    F4T40.Text = SetupInfoTemp.F4tName
                Case Is = 41
                    F4T41.Text = SetupInfoTemp.F4tName
                Case Is = 42
                    F4T42.Text = SetupInfoTemp.F4tName
                Case Is = 43
                    F4T43.Text = SetupInfoTemp.F4tName
                Case Is = 44
                    F4T44.Text = SetupInfoTemp.F4tName
                Case Is = 45
                    F4T45.Text = SetupInfoTemp.F4tName
                Case Is = 46
                    F4T46.Text = SetupInfoTemp.F4tName
                Case Is = 47
                    F4T47.Text = SetupInfoTemp.F4tName
                Case Is = 48
                    F4T48.Text = SetupInfoTemp.F4tName
                Case Is = 49
                    F4T49.Text = SetupInfoTemp.F4tName
                Case Is = 50
                    F4T50.Text = SetupInfoTemp.F4tName
            End Select
        Catch ex As Exception

        End Try

        ' Each configuration index copies a different subset of the three name text boxes. Fields
        ' that the matched case does not assign keep whatever SetupInfoTemp held before. For
        ' example, index 0 sets only ZoneName1 and PV1Name and leaves ZoneName2, PV2Name and the
        ' third-loop names untouched.
        Select Case SetupInfoTemp.MCT4Config
            Case Is = 0
                SetupInfoTemp.ZoneName1 = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.PV1Name = MCT4Setup.CntrlTxBx1.Text
            ' Index 1 stores text box 2 as both ZoneName2 and CASInnerName1 but sets no PV2Name,
            ' so only the first PV name is refreshed from this form.
            Case Is = 1
                SetupInfoTemp.ZoneName1 = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.CASInnerName1 = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.PV1Name = MCT4Setup.CntrlTxBx1.Text
            Case Is = 2
                SetupInfoTemp.ZoneName1 = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.PV1Name = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.PV2Name = MCT4Setup.CntrlTxBx2.Text
            ' Index 3 does for the third box what index 1 does for the second: box 3 becomes
            ' ZoneName3 and CASInnerName2, while PV names are set from boxes 1 and 2 only.
            Case Is = 3
                SetupInfoTemp.ZoneName1 = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.CASInnerName2 = MCT4Setup.CntrlTxBx3.Text
                SetupInfoTemp.ZoneName3 = MCT4Setup.CntrlTxBx3.Text
                SetupInfoTemp.PV1Name = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.PV2Name = MCT4Setup.CntrlTxBx2.Text
            ' Index 4 is the only case that fills all three zone names and all three PV names.
            Case Is = 4
                SetupInfoTemp.ZoneName1 = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.ZoneName2 = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.ZoneName3 = MCT4Setup.CntrlTxBx3.Text
                SetupInfoTemp.PV1Name = MCT4Setup.CntrlTxBx1.Text
                SetupInfoTemp.PV2Name = MCT4Setup.CntrlTxBx2.Text
                SetupInfoTemp.PV3Name = MCT4Setup.CntrlTxBx3.Text
        End Select

        ' Event captions are taken from the text of the eight output buttons. Whether each output
        ' is shown is decided later by the separate OutButton fields of SetupInfoTemp, not by
        ' these captions.
        SetupInfoTemp.EventText1 = MCT4Setup.OutButton1.Text
        SetupInfoTemp.EventText2 = MCT4Setup.OutButton2.Text
        SetupInfoTemp.EventText3 = MCT4Setup.OutButton3.Text
        SetupInfoTemp.EventText4 = MCT4Setup.OutButton4.Text
        SetupInfoTemp.EventText5 = MCT4Setup.OutButton5.Text
        SetupInfoTemp.EventText6 = MCT4Setup.OutButton6.Text
        SetupInfoTemp.EventText7 = MCT4Setup.OutButton7.Text
        SetupInfoTemp.EventText8 = MCT4Setup.OutButton8.Text

        ' Used flags and names are copied for all eight alarms. Further down, the used flags alone
        ' decide which alarm controls are visible.
        SetupInfoTemp.AlarmUsed1 = MCT4Setup.AlmCkBx1.Checked
        SetupInfoTemp.AlarmUsed2 = MCT4Setup.AlmCkBx2.Checked
        SetupInfoTemp.AlarmUsed3 = MCT4Setup.AlmCkBx3.Checked
        SetupInfoTemp.AlarmUsed4 = MCT4Setup.AlmCkBx4.Checked
        SetupInfoTemp.AlarmUsed5 = MCT4Setup.AlmCkBx5.Checked
        SetupInfoTemp.AlarmUsed6 = MCT4Setup.AlmCkBx6.Checked
        SetupInfoTemp.AlarmUsed7 = MCT4Setup.AlmCkBx7.Checked
        SetupInfoTemp.AlarmUsed8 = MCT4Setup.AlmCkBx8.Checked

        SetupInfoTemp.AlarmName1 = MCT4Setup.AlmTxBx1.Text
        SetupInfoTemp.AlarmName2 = MCT4Setup.AlmTxBx2.Text
        SetupInfoTemp.AlarmName3 = MCT4Setup.AlmTxBx3.Text
        SetupInfoTemp.AlarmName4 = MCT4Setup.AlmTxBx4.Text
        SetupInfoTemp.AlarmName5 = MCT4Setup.AlmTxBx5.Text
        SetupInfoTemp.AlarmName6 = MCT4Setup.AlmTxBx6.Text
        SetupInfoTemp.AlarmName7 = MCT4Setup.AlmTxBx7.Text
        SetupInfoTemp.AlarmName8 = MCT4Setup.AlmTxBx8.Text

        ' MCT4Set.Labels is called only after every SetupInfoTemp field above has been filled, so
        ' any of those fields it reads already hold this call's values.
        MCT4Set.Labels(SetupInfoTemp, ControlMain, Control1, DataLogSettingsTemp, DataLogSetup)

        ' PV titles are pushed to ControlMain from SetupInfoTemp. PV4Name is not written anywhere
        ' in this method, so the fourth title takes whatever value SetupInfoTemp already carried.
        ControlMain.PV1Title = CType(SetupInfoTemp.PV1Name, String)                              'Temp
        ControlMain.PV2Title = CType(SetupInfoTemp.PV2Name, String)                              'Temp
        ControlMain.PV3Title = CType(SetupInfoTemp.PV3Name, String)                              'Temp
        ControlMain.PV4Title = CType(SetupInfoTemp.PV4Name, String)                              'Temp
        ControlMain.EventText1.Text = CType(SetupInfoTemp.EventText1, String)
        ControlMain.EventText2.Text = CType(SetupInfoTemp.EventText2, String)
        ControlMain.EventText3.Text = CType(SetupInfoTemp.EventText3, String)
        ControlMain.EventText4.Text = CType(SetupInfoTemp.EventText4, String)
        ControlMain.EventText5.Text = CType(SetupInfoTemp.EventText5, String)
        ControlMain.EventText6.Text = CType(SetupInfoTemp.EventText6, String)
        ControlMain.EventText7.Text = CType(SetupInfoTemp.EventText7, String)
        ControlMain.EventText8.Text = CType(SetupInfoTemp.EventText8, String)

        ' For each of the eight event outputs, the exact text "Not Used" in
        ' SetupInfoTemp.OutButtonN hides the main-form button, the main-form caption, and the
        ' profile editor combo box and label. Any other value, including an empty string, shows
        ' them and copies the caption into the data log and editor controls.
        If SetupInfoTemp.OutButton1 = "Not Used" Then
            ControlMain.EventText1.Visible = False
            ControlMain.EventBtn1.Visible = False
            ProfileEditor.EventCmboBx1.Visible = False
            ProfileEditor.EventOutLbl1.Visible = False
        Else
            ControlMain.EventText1.Visible = True
            ControlMain.EventBtn1.Visible = True
            ' The data log event group box and its check box are only ever made visible in these
            ' blocks. The hidden branch leaves them as they were, so an unused output keeps its
            ' earlier data log state.
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx1.Visible = True
            DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1
            ProfileEditor.EventCmboBx1.Visible = True
            ProfileEditor.EventOutLbl1.Visible = True
            ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1
        End If
        If SetupInfoTemp.OutButton2 = "Not Used" Then
            ControlMain.EventText2.Visible = False
            ControlMain.EventBtn2.Visible = False
            ProfileEditor.EventCmboBx2.Visible = False
            ProfileEditor.EventOutLbl2.Visible = False
        Else
            ControlMain.EventText2.Visible = True
            ControlMain.EventBtn2.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx2.Visible = True
            DataLogSetup.EventOutCkBx2.Text = SetupInfoTemp.EventText2
            ProfileEditor.EventCmboBx2.Visible = True
            ProfileEditor.EventOutLbl2.Visible = True
            ProfileEditor.EventOutLbl2.Text = SetupInfoTemp.EventText2
        End If
        If SetupInfoTemp.OutButton3 = "Not Used" Then
            ControlMain.EventText3.Visible = False
            ControlMain.EventBtn3.Visible = False
            ProfileEditor.EventCmboBx3.Visible = False
            ProfileEditor.EventOutLbl3.Visible = False
        Else
            ControlMain.EventText3.Visible = True
            ControlMain.EventBtn3.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx3.Visible = True
            DataLogSetup.EventOutCkBx3.Text = SetupInfoTemp.EventText3
            ProfileEditor.EventCmboBx3.Visible = True
            ProfileEditor.EventOutLbl3.Visible = True
            ProfileEditor.EventOutLbl3.Text = SetupInfoTemp.EventText3
        End If
        If SetupInfoTemp.OutButton4 = "Not Used" Then
            ControlMain.EventText4.Visible = False
            ControlMain.EventBtn4.Visible = False
            ProfileEditor.EventCmboBx4.Visible = False
            ProfileEditor.EventOutLbl4.Visible = False
        Else
            ControlMain.EventText4.Visible = True
            ControlMain.EventBtn4.Visible = True
            ProfileEditor.EventCmboBx4.Visible = True
            ProfileEditor.EventOutLbl4.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx4.Visible = True
            DataLogSetup.EventOutCkBx4.Text = SetupInfoTemp.EventText4
            ProfileEditor.EventCmboBx4.Visible = True
            ProfileEditor.EventOutLbl4.Visible = True
            ProfileEditor.EventOutLbl4.Text = SetupInfoTemp.EventText4
        End If
        If SetupInfoTemp.OutButton5 = "Not Used" Then
            ControlMain.EventText5.Visible = False
            ControlMain.EventBtn5.Visible = False
            ProfileEditor.EventCmboBx5.Visible = False
            ProfileEditor.EventOutLbl5.Visible = False
        Else
            ControlMain.EventText5.Visible = True
            ControlMain.EventBtn5.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx5.Visible = True
            DataLogSetup.EventOutCkBx5.Text = SetupInfoTemp.EventText5
            ProfileEditor.EventCmboBx5.Visible = True
            ProfileEditor.EventOutLbl5.Visible = True
            ProfileEditor.EventOutLbl5.Text = SetupInfoTemp.EventText5
        End If
        If SetupInfoTemp.OutButton6 = "Not Used" Then
            ControlMain.EventText6.Visible = False
            ControlMain.EventBtn6.Visible = False
            ProfileEditor.EventCmboBx6.Visible = False
            ProfileEditor.EventOutLbl6.Visible = False
        Else
            ControlMain.EventText6.Visible = True
            ControlMain.EventBtn6.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx6.Visible = True
            DataLogSetup.EventOutCkBx6.Text = SetupInfoTemp.EventText6
            ProfileEditor.EventCmboBx6.Visible = True
            ProfileEditor.EventOutLbl6.Visible = True
            ProfileEditor.EventOutLbl6.Text = SetupInfoTemp.EventText6
        End If
        If SetupInfoTemp.OutButton7 = "Not Used" Then
            ControlMain.EventText7.Visible = False
            ControlMain.EventBtn7.Visible = False
            ProfileEditor.EventCmboBx7.Visible = False
            ProfileEditor.EventOutLbl7.Visible = False
        Else
            ControlMain.EventText7.Visible = True
            ControlMain.EventBtn7.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx7.Visible = True
            DataLogSetup.EventOutCkBx7.Text = SetupInfoTemp.EventText7
            ProfileEditor.EventCmboBx7.Visible = True
            ProfileEditor.EventOutLbl7.Visible = True
            ProfileEditor.EventOutLbl7.Text = SetupInfoTemp.EventText7
        End If
        If SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventText8.Visible = False
            ControlMain.EventBtn8.Visible = False
            ProfileEditor.EventCmboBx8.Visible = False
            ProfileEditor.EventOutLbl8.Visible = False
        Else
            ControlMain.EventText8.Visible = True
            ControlMain.EventBtn8.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx8.Visible = True
            DataLogSetup.EventOutCkBx8.Text = SetupInfoTemp.EventText8
            ProfileEditor.EventCmboBx8.Visible = True
            ProfileEditor.EventOutLbl8.Visible = True
            ProfileEditor.EventOutLbl8.Text = SetupInfoTemp.EventText8
        End If

        ' VB gives And higher precedence than Or, so this reads as (all eight outputs "Not Used")
        ' Or (ProfileUsed is False). For example, with output 3 in use and ProfileUsed False, the
        ' group box is still hidden because the Or part alone is true. The same group box is set
        ' again at the end of the method without the ProfileUsed test.
        If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And SetupInfoTemp.OutButton3 = "Not Used" And
        SetupInfoTemp.OutButton4 = "Not Used" And SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And
        SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Or SetupInfoTemp.ProfileUsed = False Then
            ControlMain.EventGrpBx.Visible = False
        Else
            ControlMain.EventGrpBx.Visible = True
        End If

        ' Alarm captions on ControlMain, Alarm1 and Alarm2 are all set inside one Try. If any
        ' statement throws, the rest of the block is skipped without notice. That can leave later
        ' labels, the data log group boxes and the check box captions unchanged.
        Try
            ControlMain.AlarmLbl1.Text = CType(SetupInfoTemp.AlarmName1, String)
            Alarm1.AlarmLabel1.Text = ControlMain.AlarmLbl1.Text
            ControlMain.AlarmLbl2.Text = CType(SetupInfoTemp.AlarmName2, String)
            Alarm1.AlarmLabel2.Text = ControlMain.AlarmLbl2.Text
            ' Labels 1 and 2 are always written. Labels 3 to 8 are written only when the matching
            ' AlarmTextN is not Nothing, although the text written is AlarmNameN. Captions for
            ' alarms 3 and 4 are on Alarm1, and those for alarms 5 to 8 are on Alarm2.
            If SetupInfoTemp.AlarmText3 Is Nothing = False Then
                Alarm1.AlarmLabel3.Text = CType(SetupInfoTemp.AlarmName3, String)
            End If
            If SetupInfoTemp.AlarmText4 Is Nothing = False Then
                Alarm1.AlarmLabel4.Text = CType(SetupInfoTemp.AlarmName4, String)
            End If
            If SetupInfoTemp.AlarmText5 Is Nothing = False Then
                Alarm2.AlarmLbl5.Text = CType(SetupInfoTemp.AlarmName5, String)
            End If
            If SetupInfoTemp.AlarmText6 Is Nothing = False Then
                Alarm2.AlarmLabel6.Text = CType(SetupInfoTemp.AlarmName6, String)
            End If
            If SetupInfoTemp.AlarmText7 Is Nothing = False Then
                Alarm2.AlarmLabel7.Text = CType(SetupInfoTemp.AlarmName7, String)
            End If
            If SetupInfoTemp.AlarmText8 Is Nothing = False Then
                Alarm2.AlarmLabel8.Text = CType(SetupInfoTemp.AlarmName8, String)
            End If

            ' All four data log alarm group boxes are hidden first, and the used-alarm checks
            ' below turn each one back on. After the method, a group box is visible only when at
            ' least one of its alarms is used. Group box 1 covers alarms 1 and 2, box 2 covers 3
            ' and 4, box 3 covers 5 and 6, and box 4 covers 7 and 8.
            DataLogSetup.AlarmGrpBx1.Visible = False
            DataLogSetup.AlarmGrpBx2.Visible = False
            DataLogSetup.AlarmGrpBx3.Visible = False
            DataLogSetup.AlarmGrpBx4.Visible = False

            ' Each High SP and Low SP caption turns the line feeds in the alarm text into spaces,
            ' then adds its own line feed before the suffix. For example, alarm text "Oven" & vbLf
            ' & "Top" gives "Oven Top" & vbLf & " High SP". A Nothing alarm text skips both
            ' captions and leaves them as they were.
            If SetupInfoTemp.AlarmText1 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx1.Text = SetupInfoTemp.AlarmText1.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText2 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx2.Text = SetupInfoTemp.AlarmText2.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText3 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx3.Text = SetupInfoTemp.AlarmText3.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx3.Text = SetupInfoTemp.AlarmText3.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText4 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx4.Text = SetupInfoTemp.AlarmText4.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx4.Text = SetupInfoTemp.AlarmText4.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText5 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx5.Text = SetupInfoTemp.AlarmText5.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx5.Text = SetupInfoTemp.AlarmText5.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText6 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx6.Text = SetupInfoTemp.AlarmText6.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx6.Text = SetupInfoTemp.AlarmText6.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText7 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx7.Text = SetupInfoTemp.AlarmText7.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx7.Text = SetupInfoTemp.AlarmText7.Replace(vbLf, " ") + vbLf + " Low SP"
            End If
            If SetupInfoTemp.AlarmText8 Is Nothing = False Then
                DataLogSetup.AlarmHighCkBx8.Text = SetupInfoTemp.AlarmText8.Replace(vbLf, " ") + vbLf + " High SP"
                DataLogSetup.AlarmLowCkBx8.Text = SetupInfoTemp.AlarmText8.Replace(vbLf, " ") + vbLf + " Low SP"
            End If

        Catch
        End Try

        ' Each alarm's used flag drives the same set of controls: the main-form label and status,
        ' the group box on Alarm1 or Alarm2, and the three data log check boxes. The shown branch
        ' also rewrites the main label text from AlarmNameN. That matters for alarms 3 to 8,
        ' because the Try block above writes only labels 1 and 2 on ControlMain.
        If SetupInfoTemp.AlarmUsed1 = False Then
            ControlMain.AlarmLbl1.Visible = False
            ControlMain.AlarmStatus1.Visible = False
            Alarm1.AlarmGrpBx1.Visible = False
            DataLogSetup.AlarmHighCkBx1.Visible = False
            DataLogSetup.AlarmLowCkBx1.Visible = False
            DataLogSetup.AlarmStatCkBx1.Visible = False
        Else
            ControlMain.AlarmLbl1.Visible = True
            ControlMain.AlarmLbl1.Text = CType(SetupInfoTemp.AlarmName1, String)
            ControlMain.AlarmStatus1.Visible = True
            Alarm1.AlarmGrpBx1.Visible = True
            DataLogSetup.AlarmHighCkBx1.Visible = True
            DataLogSetup.AlarmLowCkBx1.Visible = True
            DataLogSetup.AlarmStatCkBx1.Visible = True
            ' Showing alarm 1 turns on data log group box 1. Neither hidden branch turns it off,
            ' because the reset before the alarm captions already hid it.
            DataLogSetup.AlarmGrpBx1.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed2 = False Then
            ControlMain.AlarmLbl2.Visible = False
            ControlMain.AlarmStatus2.Visible = False
            Alarm1.AlarmGrpBx2.Visible = False
            DataLogSetup.AlarmHighCkBx2.Visible = False
            DataLogSetup.AlarmLowCkBx2.Visible = False
            DataLogSetup.AlarmStatCkBx2.Visible = False
        Else
            ControlMain.AlarmLbl2.Visible = True
            ControlMain.AlarmLbl2.Text = CType(SetupInfoTemp.AlarmName2, String)
            ControlMain.AlarmStatus2.Visible = True
            Alarm1.AlarmGrpBx2.Visible = True
            DataLogSetup.AlarmHighCkBx2.Visible = True
            DataLogSetup.AlarmLowCkBx2.Visible = True
            DataLogSetup.AlarmStatCkBx2.Visible = True
            ' Alarm 2 shares data log group box 1 with alarm 1, so either one being used shows it.
            DataLogSetup.AlarmGrpBx1.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed3 = False Then
            ControlMain.AlarmLbl3.Visible = False
            ControlMain.AlarmStatus3.Visible = False
            Alarm1.AlarmGrpBx3.Visible = False
            DataLogSetup.AlarmHighCkBx3.Visible = False
            DataLogSetup.AlarmLowCkBx3.Visible = False
            DataLogSetup.AlarmStatCkBx3.Visible = False
        Else
            ControlMain.AlarmLbl3.Visible = True
            ControlMain.AlarmLbl3.Text = CType(SetupInfoTemp.AlarmName3, String)
            ControlMain.AlarmStatus3.Visible = True
            Alarm1.AlarmGrpBx3.Visible = True
            DataLogSetup.AlarmHighCkBx3.Visible = True
            DataLogSetup.AlarmLowCkBx3.Visible = True
            DataLogSetup.AlarmStatCkBx3.Visible = True
            ' Alarms 3 and 4 share data log group box 2.
            DataLogSetup.AlarmGrpBx2.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed4 = False Then
            ControlMain.AlarmLbl4.Visible = False
            ControlMain.AlarmStatus4.Visible = False
            Alarm1.AlarmGrpBx4.Visible = False
            DataLogSetup.AlarmHighCkBx4.Visible = False
            DataLogSetup.AlarmLowCkBx4.Visible = False
            DataLogSetup.AlarmStatCkBx4.Visible = False
        Else
            Alarm1.AlarmGrpBx4.Visible = True
            ControlMain.AlarmLbl4.Visible = True
            ControlMain.AlarmLbl4.Text = CType(SetupInfoTemp.AlarmName4, String)
            ControlMain.AlarmStatus4.Visible = True
            DataLogSetup.AlarmHighCkBx4.Visible = True
            DataLogSetup.AlarmLowCkBx4.Visible = True
            DataLogSetup.AlarmStatCkBx4.Visible = True
            DataLogSetup.AlarmGrpBx2.Visible = True
        End If

        ' Alarms 5 to 8 use the GroupBox controls on Alarm2 instead of Alarm1. Alarms 5 and 6
        ' share data log group box 3.
        If SetupInfoTemp.AlarmUsed5 = False Then
            ControlMain.AlarmLbl5.Visible = False
            ControlMain.AlarmStatus5.Visible = False
            Alarm2.GroupBox5.Visible = False
            DataLogSetup.AlarmHighCkBx5.Visible = False
            DataLogSetup.AlarmLowCkBx5.Visible = False
            DataLogSetup.AlarmStatCkBx5.Visible = False
        Else
            Alarm2.GroupBox5.Visible = True
            ControlMain.AlarmLbl5.Visible = True
            ControlMain.AlarmLbl5.Text = CType(SetupInfoTemp.AlarmName5, String)
            ControlMain.AlarmStatus5.Visible = True
            DataLogSetup.AlarmHighCkBx5.Visible = True
            DataLogSetup.AlarmLowCkBx5.Visible = True
            DataLogSetup.AlarmStatCkBx5.Visible = True
            DataLogSetup.AlarmGrpBx3.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed6 = False Then
            ControlMain.AlarmLbl6.Visible = False
            ControlMain.AlarmStatus6.Visible = False
            Alarm2.GroupBox6.Visible = False
            DataLogSetup.AlarmHighCkBx6.Visible = False
            DataLogSetup.AlarmLowCkBx6.Visible = False
            DataLogSetup.AlarmStatCkBx6.Visible = False
        Else
            Alarm2.GroupBox6.Visible = True
            ControlMain.AlarmLbl6.Visible = True
            ControlMain.AlarmLbl6.Text = CType(SetupInfoTemp.AlarmName6, String)
            ControlMain.AlarmStatus6.Visible = True
            DataLogSetup.AlarmHighCkBx6.Visible = True
            DataLogSetup.AlarmLowCkBx6.Visible = True
            DataLogSetup.AlarmStatCkBx6.Visible = True
            DataLogSetup.AlarmGrpBx3.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed7 = False Then
            ControlMain.AlarmLbl7.Visible = False
            ControlMain.AlarmStatus7.Visible = False
            Alarm2.GroupBox7.Visible = False
            DataLogSetup.AlarmHighCkBx7.Visible = False
            DataLogSetup.AlarmLowCkBx7.Visible = False
            DataLogSetup.AlarmStatCkBx7.Visible = False
        Else
            Alarm2.GroupBox7.Visible = True
            ControlMain.AlarmLbl7.Visible = True
            ControlMain.AlarmLbl7.Text = CType(SetupInfoTemp.AlarmName7, String)
            ControlMain.AlarmStatus7.Visible = True
            DataLogSetup.AlarmHighCkBx7.Visible = True
            DataLogSetup.AlarmLowCkBx7.Visible = True
            DataLogSetup.AlarmStatCkBx7.Visible = True
            ' Alarms 7 and 8 share data log group box 4.
            DataLogSetup.AlarmGrpBx4.Visible = True
        End If

        If SetupInfoTemp.AlarmUsed8 = False Then
            ControlMain.AlarmLbl8.Visible = False
            ControlMain.AlarmStatus8.Visible = False
            Alarm2.GroupBox8.Visible = False
            DataLogSetup.AlarmHighCkBx8.Visible = False
            DataLogSetup.AlarmLowCkBx8.Visible = False
            DataLogSetup.AlarmStatCkBx8.Visible = False
        Else
            Alarm2.GroupBox8.Visible = True
            ControlMain.AlarmLbl8.Visible = True
            ControlMain.AlarmLbl8.Text = CType(SetupInfoTemp.AlarmName8, String)
            ControlMain.AlarmStatus8.Visible = True
            DataLogSetup.AlarmHighCkBx8.Visible = True
            DataLogSetup.AlarmLowCkBx8.Visible = True
            DataLogSetup.AlarmStatCkBx8.Visible = True
            DataLogSetup.AlarmGrpBx4.Visible = True
        End If

        ' Alarms14MenuItem is shown when any of alarms 1–4 is used, and Alarms58MenuItem when any
        ' of 5–8 is used. Inside the Else branch each one is shown or hidden from its own four
        ' alarms.
        If SetupInfoTemp.AlarmUsed1 = False And
            SetupInfoTemp.AlarmUsed2 = False And
            SetupInfoTemp.AlarmUsed3 = False And
            SetupInfoTemp.AlarmUsed4 = False And
            SetupInfoTemp.AlarmUsed5 = False And
            SetupInfoTemp.AlarmUsed6 = False And
            SetupInfoTemp.AlarmUsed7 = False And
            SetupInfoTemp.AlarmUsed8 = False Then
            ' When no alarm at all is used, the main alarm group box and both alarm menu items are
            ' hidden together.
            ControlMain.AlarmGrpBx.Visible = False
            ControlMain.Alarms14MenuItem.Visible = False
            ControlMain.Alarms58MenuItem.Visible = False
        Else
            ControlMain.AlarmGrpBx.Visible = True
            If Not (SetupInfoTemp.AlarmUsed1 = False And
            SetupInfoTemp.AlarmUsed2 = False And
            SetupInfoTemp.AlarmUsed3 = False And
            SetupInfoTemp.AlarmUsed4 = False) Then
                ControlMain.Alarms14MenuItem.Visible = True
            Else
                ControlMain.Alarms14MenuItem.Visible = False
            End If
            If Not (SetupInfoTemp.AlarmUsed5 = False And
            SetupInfoTemp.AlarmUsed6 = False And
            SetupInfoTemp.AlarmUsed7 = False And
            SetupInfoTemp.AlarmUsed8 = False) Then
                ControlMain.Alarms58MenuItem.Visible = True
            Else
                ControlMain.Alarms58MenuItem.Visible = False
            End If
        End If

        ' PV titles are set a second time from the same SetupInfoTemp fields. PVUnits come from
        ' ProfileUnits, which hold the MCT4Setup unit label text copied at the top.
        ControlMain.PV1Title = CType(SetupInfoTemp.PV1Name, String)                                       'Temp
        ControlMain.PV2Title = CType(SetupInfoTemp.PV2Name, String)                                       'Temp
        ControlMain.PV3Title = CType(SetupInfoTemp.PV3Name, String)                                       'Temp
        ControlMain.PVUnits1 = CType(SetupInfoTemp.ProfileUnits1, String)
        ControlMain.PVUnits2 = CType(SetupInfoTemp.ProfileUnits2, String)
        ControlMain.PVUnits3 = CType(SetupInfoTemp.ProfileUnits3, String)

        ' All eight target and current setpoint check boxes start hidden. Only the first three
        ' pairs can be shown again below, so the fourth pair always ends this method hidden.
        DataLogSetup.TargetSPCkBx.Visible = False
        DataLogSetup.TargetSPCkBx2.Visible = False
        DataLogSetup.TargetSPCkBx3.Visible = False
        DataLogSetup.TargetSPCkBx4.Visible = False
        DataLogSetup.CurrentSPCkBx.Visible = False
        DataLogSetup.CurrentSPCkBx2.Visible = False
        DataLogSetup.CurrentSPCkBx3.Visible = False
        DataLogSetup.CurrentSPCkBx4.Visible = False

        ' The SPLabel captions are copied from the SPLbl captions already on ControlMain, not from
        ' SetupInfoTemp.
        ControlMain.SPLabel1.Text = ControlMain.SPLbl1.Text
        ControlMain.SPLabel2.Text = ControlMain.SPLbl2.Text
        ControlMain.SPLabel3.Text = ControlMain.SPLbl3.Text

        ' A pair of setpoint check boxes is shown only when its PV name is non-empty. In VB a
        ' string that is Nothing compares equal to "", so a missing name also hides the pair. For
        ' example, PV1Name "Chamber" gives the captions "Chamber" & vbCrLf & "Target SP" and
        ' "Chamber" & vbCrLf & "Current SP".
        If SetupInfoTemp.PV1Name = "" Then
            DataLogSetup.TargetSPCkBx.Visible = False
            DataLogSetup.CurrentSPCkBx.Visible = False
        Else
            DataLogSetup.TargetSPCkBx.Text = SetupInfoTemp.PV1Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx.Text = SetupInfoTemp.PV1Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx.Visible = True
            DataLogSetup.CurrentSPCkBx.Visible = True
        End If
        If SetupInfoTemp.PV2Name = "" Then
            DataLogSetup.TargetSPCkBx2.Visible = False
            DataLogSetup.CurrentSPCkBx2.Visible = False
        Else
            DataLogSetup.TargetSPCkBx2.Text = SetupInfoTemp.PV2Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx2.Text = SetupInfoTemp.PV2Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx2.Visible = True
            DataLogSetup.CurrentSPCkBx2.Visible = True
        End If
        If SetupInfoTemp.PV3Name = "" Then
            DataLogSetup.TargetSPCkBx3.Visible = False
            DataLogSetup.CurrentSPCkBx3.Visible = False
        Else
            DataLogSetup.TargetSPCkBx3.Text = SetupInfoTemp.PV3Name & vbCrLf & "Target SP"
            DataLogSetup.CurrentSPCkBx3.Text = SetupInfoTemp.PV3Name & vbCrLf & "Current SP"
            DataLogSetup.TargetSPCkBx3.Visible = True
            DataLogSetup.CurrentSPCkBx3.Visible = True
        End If

        ' The second loop's setpoint and PID labels and values are hidden on ControlMain and
        ' SetupGraph for every configuration, and nothing later in this method shows them again.
        ControlMain.SPLbl2.Visible = False
        ControlMain.PIDHeatLbl2.Visible = False
        ControlMain.PIDCoolLbl2.Visible = False
        ControlMain.SPValue2.Visible = False
        ControlMain.PIDCoolValue2.Visible = False
        ControlMain.PIDHeatValue2.Visible = False
        SetupGraph.SPLabel2.Visible = False
        SetupGraph.PID2Heat.Visible = False
        SetupGraph.PID2Cool.Visible = False

        ' Unit2 was copied at the top from CntrlUnitLbl2, the same label that first set
        ' ControlMain.ProfileUnits2. The value therefore stays the same unless something in
        ' between changed Unit2.
        ControlMain.ProfileUnits2 = CType(SetupInfoTemp.Unit2, String)

        ' When ZoneLoopComboBox1 equals 1, the first-loop legends are named after ZoneName3 and
        ' the power legend goes on the series "PID 1 Power". Otherwise they use ZoneName1 and the
        ' power legend goes on "PID 1 Heat PWR". For example, ZoneName1 "Top" with any other combo
        ' value gives the legend "Top Profile Current SP".
        If SetupInfoTemp.ZoneLoopComboBox1 = 1 Then
            ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Profile Current SP"
            ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName3 & " Setpoint"
            ControlMain.Chart1.Series("PID 1 Power").LegendText = SetupInfoTemp.ZoneName3 & " Power"
        Else
            ControlMain.Chart1.Series("Current Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Profile Current SP"
            ControlMain.Chart1.Series("PID 1 Setpoint").LegendText = SetupInfoTemp.ZoneName1 & " Setpoint"
            ControlMain.Chart1.Series("PID 1 Heat PWR").LegendText = SetupInfoTemp.ZoneName1 & " Power"
        End If
        ' The second-loop legends are always built from ZoneName2, whatever the configuration. If
        ' ZoneName2 is Nothing or empty, VB's & operator leaves just the suffix, such as "
        ' Setpoint".
        ControlMain.Chart1.Series("Current Setpoint 2").LegendText = SetupInfoTemp.ZoneName2 & " Profile Current SP"
        ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
        ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Power"
        ControlMain.Chart1.Series("Current Setpoint 2").LegendText = SetupInfoTemp.ZoneName2 & " Profile Current SP"
        ControlMain.Chart1.Series("PID 2 Setpoint").LegendText = SetupInfoTemp.ZoneName2 & " Setpoint"
        ControlMain.Chart1.Series("PID 2 Heat PWR").LegendText = SetupInfoTemp.ZoneName2 & " Power"

        ' The third-loop series lose their legend text and are disabled on every call, so Chart1
        ' does not draw them until other code enables them again.
        ControlMain.Chart1.Series("PID 3 Current SP").LegendText = ""
        ControlMain.Chart1.Series("PID 3 Setpoint").LegendText = ""
        ControlMain.Chart1.Series("PID 3 Heat PWR").LegendText = ""
        ControlMain.Chart1.Series("PID 3 Current SP").Enabled = False
        ControlMain.Chart1.Series("PID 3 Setpoint").Enabled = False
        ControlMain.Chart1.Series("PID 3 Heat PWR").Enabled = False
        ' The event captions on ControlMain are written again from the same SetupInfoTemp fields
        ' as the earlier pass.
        ControlMain.EventText1.Text = CType(SetupInfoTemp.EventText1, String)
        ControlMain.EventText2.Text = CType(SetupInfoTemp.EventText2, String)
        ControlMain.EventText3.Text = CType(SetupInfoTemp.EventText3, String)
        ControlMain.EventText4.Text = CType(SetupInfoTemp.EventText4, String)
        ControlMain.EventText5.Text = CType(SetupInfoTemp.EventText5, String)
        ControlMain.EventText6.Text = CType(SetupInfoTemp.EventText6, String)
        ControlMain.EventText7.Text = CType(SetupInfoTemp.EventText7, String)
        ControlMain.EventText8.Text = CType(SetupInfoTemp.EventText8, String)
        ' The eight event blocks run a second time with the same show and hide rules. The only
        ' difference is the data log check box captions, which are flattened to one line here.
        ' Because this pass runs last, the flattened captions are the ones left on DataLogSetup.
        If SetupInfoTemp.OutButton1 = "Not Used" Then
            ControlMain.EventText1.Visible = False
            ControlMain.EventBtn1.Visible = False
            ProfileEditor.EventCmboBx1.Visible = False
            ProfileEditor.EventOutLbl1.Visible = False
        Else
            ControlMain.EventText1.Visible = True
            ControlMain.EventBtn1.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx1.Visible = True
            ' The replacements run in order: line feeds become spaces, then carriage returns do,
            ' so no CrLf pair remains for the third Replace. For example, "Fan" & vbCrLf & "On"
            ' becomes "Fan  On" with two spaces. If EventText1 were Nothing, the ToString call
            ' would throw, and since there is no Try here it would end the method.
            DataLogSetup.EventOutCkBx1.Text = SetupInfoTemp.EventText1.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx1.Visible = True
            ProfileEditor.EventOutLbl1.Visible = True
            ProfileEditor.EventOutLbl1.Text = SetupInfoTemp.EventText1
        End If
        If SetupInfoTemp.OutButton2 = "Not Used" Then
            ControlMain.EventText2.Visible = False
            ControlMain.EventBtn2.Visible = False
            ProfileEditor.EventCmboBx2.Visible = False
            ProfileEditor.EventOutLbl2.Visible = False
        Else
            ControlMain.EventText2.Visible = True
            ControlMain.EventBtn2.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx2.Visible = True
            DataLogSetup.EventOutCkBx2.Text = SetupInfoTemp.EventText2.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx2.Visible = True
            ProfileEditor.EventOutLbl2.Visible = True
            ProfileEditor.EventOutLbl2.Text = SetupInfoTemp.EventText2
        End If
        If SetupInfoTemp.OutButton3 = "Not Used" Then
            ControlMain.EventText3.Visible = False
            ControlMain.EventBtn3.Visible = False
            ProfileEditor.EventCmboBx3.Visible = False
            ProfileEditor.EventOutLbl3.Visible = False
        Else
            ControlMain.EventText3.Visible = True
            ControlMain.EventBtn3.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx3.Visible = True
            DataLogSetup.EventOutCkBx3.Text = SetupInfoTemp.EventText3.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx3.Visible = True
            ProfileEditor.EventOutLbl3.Visible = True
            ProfileEditor.EventOutLbl3.Text = SetupInfoTemp.EventText3
        End If
        If SetupInfoTemp.OutButton4 = "Not Used" Then
            ControlMain.EventText4.Visible = False
            ControlMain.EventBtn4.Visible = False
            ProfileEditor.EventCmboBx4.Visible = False
            ProfileEditor.EventOutLbl4.Visible = False
        Else
            ControlMain.EventText4.Visible = True
            ControlMain.EventBtn4.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx4.Visible = True
            DataLogSetup.EventOutCkBx4.Text = SetupInfoTemp.EventText4.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx4.Visible = True
            ProfileEditor.EventOutLbl4.Visible = True
            ProfileEditor.EventOutLbl4.Text = SetupInfoTemp.EventText4
        End If
        If SetupInfoTemp.OutButton5 = "Not Used" Then
            ControlMain.EventText5.Visible = False
            ControlMain.EventBtn5.Visible = False
            ProfileEditor.EventCmboBx5.Visible = False
            ProfileEditor.EventOutLbl5.Visible = False
        Else
            ControlMain.EventText5.Visible = True
            ControlMain.EventBtn5.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx5.Visible = True
            DataLogSetup.EventOutCkBx5.Text = SetupInfoTemp.EventText5.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx5.Visible = True
            ProfileEditor.EventOutLbl5.Visible = True
            ProfileEditor.EventOutLbl5.Text = SetupInfoTemp.EventText5
        End If
        If SetupInfoTemp.OutButton6 = "Not Used" Then
            ControlMain.EventText6.Visible = False
            ControlMain.EventBtn6.Visible = False
            ProfileEditor.EventCmboBx6.Visible = False
            ProfileEditor.EventOutLbl6.Visible = False
        Else
            ControlMain.EventText6.Visible = True
            ControlMain.EventBtn6.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx6.Visible = True
            DataLogSetup.EventOutCkBx6.Text = SetupInfoTemp.EventText6.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx6.Visible = True
            ProfileEditor.EventOutLbl6.Visible = True
            ProfileEditor.EventOutLbl6.Text = SetupInfoTemp.EventText6
        End If
        If SetupInfoTemp.OutButton7 = "Not Used" Then
            ControlMain.EventText7.Visible = False
            ControlMain.EventBtn7.Visible = False
            ProfileEditor.EventCmboBx7.Visible = False
            ProfileEditor.EventOutLbl7.Visible = False
        Else
            ControlMain.EventText7.Visible = True
            ControlMain.EventBtn7.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx7.Visible = True
            DataLogSetup.EventOutCkBx7.Text = SetupInfoTemp.EventText7.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx7.Visible = True
            ProfileEditor.EventOutLbl7.Visible = True
            ProfileEditor.EventOutLbl7.Text = SetupInfoTemp.EventText7
        End If
        If SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventText8.Visible = False
            ControlMain.EventBtn8.Visible = False
            ProfileEditor.EventCmboBx8.Visible = False
            ProfileEditor.EventOutLbl8.Visible = False
        Else
            ControlMain.EventText8.Visible = True
            ControlMain.EventBtn8.Visible = True
            DataLogSetup.EventGrpBx.Visible = True
            DataLogSetup.EventOutCkBx8.Visible = True
            DataLogSetup.EventOutCkBx8.Text = SetupInfoTemp.EventText8.ToString.Replace(ControlChars.Lf, " ").Replace(ControlChars.Cr, " ").Replace(ControlChars.CrLf, " ")
            ProfileEditor.EventCmboBx8.Visible = True
            ProfileEditor.EventOutLbl8.Visible = True
            ProfileEditor.EventOutLbl8.Text = SetupInfoTemp.EventText8
        End If

        ' This final test is the earlier one without the ProfileUsed condition, and because it
        ' runs last it decides the main event group box. The box stays visible whenever any output
        ' is in use, even when ProfileUsed is False. For example, with only output 5 in use and
        ' ProfileUsed False, the earlier test hid the box and this one shows it again.
        If SetupInfoTemp.OutButton1 = "Not Used" And SetupInfoTemp.OutButton2 = "Not Used" And SetupInfoTemp.OutButton3 = "Not Used" And
    SetupInfoTemp.OutButton4 = "Not Used" And SetupInfoTemp.OutButton5 = "Not Used" And SetupInfoTemp.OutButton6 = "Not Used" And
    SetupInfoTemp.OutButton7 = "Not Used" And SetupInfoTemp.OutButton8 = "Not Used" Then
            ControlMain.EventGrpBx.Visible = False
        Else
            ControlMain.EventGrpBx.Visible = True
        End If
    End Sub

End Class
