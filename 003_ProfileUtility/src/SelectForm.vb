''' <summary>
''' Resolves a text label holding a controller unit number into that unit's working objects, and
''' returns them by overwriting the caller's ByRef variables. All digits in the label are joined
''' into one Integer. A Select with one case for each unit from 1 to 50 then assigns the unit's
''' setup, link object, main control, windows, settings file name and settings objects, and writes
''' unit-numbered titles on several windows. A second Select replaces the link object with the one
''' numbered by the chosen setup's ComPortNumber. The method is Shared and returns nothing, so input
''' that matches no case, or any exception, simply leaves arguments unassigned.
''' </summary>
Public Class SelectForm

    ''' <summary>
    ''' Picks every object that belongs to one controller number and hands it back through the ByRef
    ''' arguments. Nothing is returned, so each argument must be a writable variable or field. If an
    ''' expression is passed ByRef, the result lands in a temporary that is thrown away. Any
    ''' exception stops the work partway, and the Catch at the end swallows it. Arguments assigned
    ''' before that point keep their new values and the rest keep what the caller passed, so the
    ''' caller can end up holding objects from two different units.
    ''' </summary>
    Public Shared Sub Used(ByRef FormText As String, ByRef ControlMain As Main1, ByRef ComPort As AxMBAXPLib.AxMbaxp, ByRef SetupInfoTemp As SetupInfo, ByRef Control As Control1, ByRef Alarm1 As Alarm1, ByRef Alarm2 As Alarm2, ByRef FileName As String, ByRef Tune As Tune, ByRef DataLogSetup As DataLogSetup, ByRef Limit As Limit, ByRef ViewData As ViewData, ByRef Profile1 As Profile1, ByRef SetupEdit As SetupEdit, ByRef F4SetupEdit As F4SetupEdit, ByRef SoftAlarms As SoftAlarms, ByRef ProfileEditor As ProfileEditor, ByRef SetupGraph As SetupGraph, ByRef PMSetupEdit As PMSetupEdit, ByRef DataLogSettingsTemp As DataLogSettings, ByRef Variables As Variables, ByRef Analog As Analog, ByRef Database As Database, ByRef ReportSettingsTemp As ReportMgr, ByRef Tolerance As Tolerance, ByRef PidSets As PidSets)
        'Define Current Setup
        Try
            ' VB string comparison treats Nothing as "", so a Nothing FormText is skipped just
            ' like an empty one. Only the exact text "0" is excluded here. Text such as "00" or
            ' "Unit 0" passes, parses to 0 and matches no case below. Both comparisons always run
            ' because this is And, not AndAlso; neither can throw.
            If FormText <> "" And FormText <> "0" Then
                ' A value of 0 matches no case, so text whose digits are all zeros assigns nothing
                ' in the Select.
                Dim Setup As Integer = 0
                ' Without this check, text with no digits would leave an empty string after the
                ' Replace, and Integer.Parse("") would throw FormatException. The check skips the
                ' Select instead.
                If System.Text.RegularExpressions.Regex.IsMatch(FormText, "\d") Then
                    ' All digits anywhere in the text are joined in order and read as one number.
                    ' "Controller 12" gives 12, "Unit 2 Loop 3" gives 23, and "F4T 5" gives 45.
                    ' Leading zeros drop, so "007" gives 7. A digit string beyond the Integer
                    ' range, such as "9999999999", makes Integer.Parse throw OverflowException,
                    ' and nothing gets assigned. \d also matches non-ASCII decimal digits, which
                    ' Integer.Parse rejects with FormatException, with the same outcome.
                    Setup = Integer.Parse(System.Text.RegularExpressions.Regex.Replace(FormText, "[^\d]", ""))

                    ' Only 1 to 50 have a case. Any other number assigns nothing here, and the
                    ' port step below still runs against the SetupInfoTemp the caller passed. A
                    ' ByRef argument that a case does not assign keeps the value the caller passed
                    ' in, so it must not be read as belonging to the chosen unit.
                    Select Case Setup
                        ' FormText is ByRef but is only read, never assigned, so the caller's text
                        ' is left as it was. This case is reached when the joined digits make
                        ' exactly 1: "1", "Unit 1" and "001" all qualify. "Unit 1 Loop 0" does
                        ' not, because the trailing zero is kept, the digits make 10, and Case 10
                        ' hands back unit 10's objects instead. Case 1 assigns 25 of the 26
                        ' arguments, everything except FormText.
                        Case 1
                            ' SetupInfoTemp is set first in each case because the port step after
                            ' the Select reads its ComPortNumber.
                            SetupInfoTemp = MainStartup.SetupInfo1
                            ' This per-unit link is only the default. The port step after the
                            ' Select replaces it whenever the unit's setup names a port from 1 to
                            ' 50.
                            ComPort = MainStartup.AxMbaxp1
                            ' If MainStartup.ControlMain1 is Nothing, setting Name on the next
                            ' line throws NullReferenceException and the Catch ends the call. The
                            ' caller then holds unit 1's SetupInfoTemp and ComPort, Nothing in
                            ' ControlMain, and its own earlier values in Control and every
                            ' argument after it. The port step never runs in that situation, so
                            ' ComPort stays at the per-unit default AxMbaxp1 even when unit 1's
                            ' setup names another port.
                            ControlMain = MainStartup.ControlMain1
                            ' The name is set after the assignment so it lands on the object just
                            ' selected. Reversed, it would rename the object the caller passed in.
                            ' It is set again on every call for this unit.
                            ControlMain.Name = "ControlMain1"
                            ' Inside this method, Control refers to this parameter, not to the
                            ' Windows Forms Control type, because the parameter name hides the
                            ' type name here.
                            Control = IControl1
                            ' In the parameter list, Alarm1 As Alarm1 and Alarm2 As Alarm2 give
                            ' each parameter the same name as its type. In expressions such as
                            ' this assignment and the Text line after it, the bare name means the
                            ' parameter. Where a type is expected, as in the declaration, the same
                            ' name means the type. Renaming either parameter means changing every
                            ' use inside the cases as well.
                            Alarm1 = IAlarm1_1
                            ' Titles are set after each assignment for the same reason as the name
                            ' above: reversed, the caller's previous object would get this unit's
                            ' title.
                            Alarm1.Text = "Alarm 1"
                            Alarm2 = IAlarm2_1
                            Alarm2.Text = "Alarm 1"
                            ' SetupGraph receives no title in this or any other case, unlike the
                            ' alarm, limit and database windows. Its Text is whatever the object
                            ' already carries, and a Nothing ISetupGraph value passes through
                            ' without an exception, because no member of it is touched here.
                            SetupGraph = ISetupGraph1
                            ' The settings file name is "SettingsF4T" followed by the unit number
                            ' without padding and then ".XML". Unit 7 gives "SettingsF4T7.XML" and
                            ' unit 42 gives "SettingsF4T42.XML". Because leading zeros are dropped
                            ' when parsing, "07" and "7" both give the same name. Only the name is
                            ' produced here; no file is opened or checked.
                            FileName = "SettingsF4T1.XML"
                            Tune = Itune1
                            DataLogSetup = IDataLogSetup1
                            Limit = ILimit1
                            Limit.Text = "Limit 1"
                            ' ViewData is assigned without any member being read or written, like
                            ' SetupEdit, F4SetupEdit, SoftAlarms, ProfileEditor and PMSetupEdit
                            ' below. In every case from 1 to 50, a Nothing source value for any of
                            ' these reaches the caller as Nothing, with no exception and no effect
                            ' on the later assignments.
                            ViewData = IViewData1
                            Profile1 = IProfile1_1
                            Profile1.Text = "Profile Viewer 1"
                            SetupEdit = ISetupEdit1
                            F4SetupEdit = IF4SetupEdit1
                            SoftAlarms = ISoftAlarms1
                            ProfileEditor = IProfileEditor1
                            PMSetupEdit = IPMSetupEdit1
                            ' The data log settings, report settings, setup info, link and main
                            ' control come from MainStartup. The windows come from the per-unit
                            ' names such as IDataLogSetup1.
                            DataLogSettingsTemp = MainStartup.DataLogSettings1
                            Variables = IVariables1
                            ' PidSets is assigned only in Cases 1 to 20. For units 21 to 50, the
                            ' caller's PidSets variable comes back holding whatever it held before
                            ' the call. That can be an object chosen by an earlier call for a
                            ' different unit.
                            PidSets = IPidSets1
                            ' Analog is assigned in Cases 1 to 25 only. Units 26 to 50 leave the
                            ' caller's Analog unchanged, so code that reads Analog after selecting
                            ' such a unit sees the value from before the call.
                            Analog = IAnalog1
                            ' Report settings follow the unit number, not the port number. If
                            ' units 1 and 2 both name port 5, the port step gives both of them
                            ' AxMbaxp5. Unit 1 still gets ReportSettings1 and unit 2 gets
                            ' ReportSettings2, and the same split holds for the setup, the data
                            ' log settings and every window.
                            ReportSettingsTemp = MainStartup.ReportSettings1
                            ' Database and its title are assigned in every case from 1 to 50.
                            ' Among the retitled windows, only Database, Limit and the two alarm
                            ' windows get a title for every unit. Tolerance is titled only for
                            ' units 1 to 20, and Profile1 only for units 1 to 10.
                            Database = IDatabase1
                            Database.Text = "Database Setup 1"
                            ' Tolerance and its title are handled only in Cases 1 to 20. In each
                            ' of those cases the Tolerance title is the last statement, so a
                            ' Nothing ITolerance object throws only after every other argument for
                            ' the unit has been assigned. The port step is then skipped, and
                            ' ComPort keeps the per-unit default.
                            Tolerance = ITolerance1
                            Tolerance.Text = "Tolerance 1"
                        ' Each case repeats the same pattern with its own number. The file name
                        ' and window titles carry that number, for example "Limit 2" and
                        ' "SettingsF4T2.XML" for unit 2.
                        Case 2
                            ' Text such as "2", "Unit 02" or "Channel 2" reaches this case. For
                            ' unit 2 with a setup whose ComPortNumber is 0, the call ends with
                            ' ComPort = MainStartup.AxMbaxp2 and FileName = "SettingsF4T2.XML".
                            ' The limit window is titled "Limit 2", and the caller's FormText is
                            ' untouched.
                            SetupInfoTemp = MainStartup.SetupInfo2
                            ' AxMbaxp2 is only unit 2's starting link. If SetupInfo2 names port 9,
                            ' the caller ends with AxMbaxp9 in ComPort while ControlMain, the
                            ' windows and the settings objects all stay unit 2's, so the main
                            ' control and the link then carry different numbers.
                            ComPort = MainStartup.AxMbaxp2
                            ControlMain = MainStartup.ControlMain2
                            ControlMain.Name = "ControlMain2"
                            Control = IControl2
                            Alarm1 = IAlarm1_2
                            Alarm1.Text = "Alarm 2"
                            Alarm2 = IAlarm2_2
                            Alarm2.Text = "Alarm 2"
                            SetupGraph = ISetupGraph2
                            ' In Cases 2 to 10, SetupInfoTemp is assigned a second time here, from
                            ' the same MainStartup member as the first line of the case. The port
                            ' step reads whichever assignment ran last. When a case is edited,
                            ' both lines must name the same unit, or the link chosen by port
                            ' number will follow a different unit's setup from the one handed back
                            ' first.
                            SetupInfoTemp = MainStartup.SetupInfo2
                            FileName = "SettingsF4T2.XML"
                            Tune = Itune2
                            DataLogSetup = IDataLogSetup2
                            Limit = ILimit2
                            Limit.Text = "Limit 2"
                            ViewData = IViewData2
                            Profile1 = IProfile1_2
                            Profile1.Text = "Profile Viewer 2"
                            SetupEdit = ISetupEdit2
                            F4SetupEdit = IF4SetupEdit2
                            SoftAlarms = ISoftAlarms2
                            ProfileEditor = IProfileEditor2
                            PMSetupEdit = IPMSetupEdit2
                            DataLogSettingsTemp = MainStartup.DataLogSettings2
                            Variables = IVariables2
                            PidSets = IPidSets2
                            Analog = IAnalog2
                            ReportSettingsTemp = MainStartup.ReportSettings2
                            Database = IDatabase2
                            Database.Text = "Database Setup 2"
                            Tolerance = ITolerance2
                            Tolerance.Text = "Tolerance 2"
                        ' Reached when the digits join to 3. A label such as "Unit 3 Bay 1" does
                        ' not reach it. Its digits make 31, so Case 31 runs and unit 31's objects
                        ' are handed back instead, with no sign to the caller that the bay number
                        ' changed the unit.
                        Case 3
                            SetupInfoTemp = MainStartup.SetupInfo3
                            ComPort = MainStartup.AxMbaxp3
                            ControlMain = MainStartup.ControlMain3
                            ControlMain.Name = "ControlMain3"
                            Control = IControl3
                            Alarm1 = IAlarm1_3
                            Alarm1.Text = "Alarm 3"
                            Alarm2 = IAlarm2_3
                            Alarm2.Text = "Alarm 3"
                            SetupGraph = ISetupGraph3
                            SetupInfoTemp = MainStartup.SetupInfo3
                            Tune = Itune3
                            FileName = "SettingsF4T3.XML"
                            DataLogSetup = IDataLogSetup3
                            Limit = ILimit3
                            Limit.Text = "Limit 3"
                            ViewData = IViewData3
                            Profile1 = IProfile1_3
                            Profile1.Text = "Profile Viewer 3"
                            SetupEdit = ISetupEdit3
                            F4SetupEdit = IF4SetupEdit3
                            SoftAlarms = ISoftAlarms3
                            ProfileEditor = IProfileEditor3
                            PMSetupEdit = IPMSetupEdit3
                            DataLogSettingsTemp = MainStartup.DataLogSettings3
                            Variables = IVariables3
                            PidSets = IPidSets3
                            Analog = IAnalog3
                            ReportSettingsTemp = MainStartup.ReportSettings3
                            Database = IDatabase3
                            Database.Text = "Database Setup 3"
                            Tolerance = ITolerance3
                            Tolerance.Text = "Tolerance 3"
                        ' Spacing and symbols around the number do not matter. "4 ", "#4" and
                        ' "(4)" all reduce to "4" once every non-digit is removed, and all of them
                        ' reach this case.
                        Case 4
                            SetupInfoTemp = MainStartup.SetupInfo4
                            ComPort = MainStartup.AxMbaxp4
                            ControlMain = MainStartup.ControlMain4
                            ControlMain.Name = "ControlMain4"
                            Control = IControl4
                            Alarm1 = IAlarm1_4
                            Alarm1.Text = "Alarm 4"
                            Alarm2 = IAlarm2_4
                            Alarm2.Text = "Alarm 4"
                            SetupGraph = ISetupGraph4
                            SetupInfoTemp = MainStartup.SetupInfo4
                            Tune = Itune4
                            FileName = "SettingsF4T4.XML"
                            DataLogSetup = IDataLogSetup4
                            Limit = ILimit4
                            Limit.Text = "Limit 4"
                            ViewData = IViewData4
                            Profile1 = IProfile1_4
                            Profile1.Text = "Profile Viewer 4"
                            SetupEdit = ISetupEdit4
                            F4SetupEdit = IF4SetupEdit4
                            SoftAlarms = ISoftAlarms4
                            ProfileEditor = IProfileEditor4
                            PMSetupEdit = IPMSetupEdit4
                            DataLogSettingsTemp = MainStartup.DataLogSettings4
                            Variables = IVariables4
                            PidSets = IPidSets4
                            Analog = IAnalog4
                            ReportSettingsTemp = MainStartup.ReportSettings4
                            Database = IDatabase4
                            Database.Text = "Database Setup 4"
                            Tolerance = ITolerance4
                            Tolerance.Text = "Tolerance 4"
                        ' For unit 5 whose setup has ComPortNumber 5, the per-unit default and the
                        ' port step pick the same object, MainStartup.AxMbaxp5. The second
                        ' assignment therefore leaves ComPort as it already was.
                        Case 5
                            SetupInfoTemp = MainStartup.SetupInfo5
                            ComPort = MainStartup.AxMbaxp5
                            ControlMain = MainStartup.ControlMain5
                            ControlMain.Name = "ControlMain5"
                            Control = IControl5
                            Alarm1 = IAlarm1_5
                            Alarm1.Text = "Alarm 5"
                            Alarm2 = IAlarm2_5
                            Alarm2.Text = "Alarm 5"
                            SetupGraph = ISetupGraph5
                            SetupInfoTemp = MainStartup.SetupInfo5
                            Tune = Itune5
                            FileName = "SettingsF4T5.XML"
                            DataLogSetup = IDataLogSetup5
                            Limit = ILimit5
                            Limit.Text = "Limit 5"
                            ViewData = IViewData5
                            Profile1 = IProfile1_5
                            Profile1.Text = "Profile Viewer 5"
                            SetupEdit = ISetupEdit5
                            F4SetupEdit = IF4SetupEdit5
                            SoftAlarms = ISoftAlarms5
                            ProfileEditor = IProfileEditor5
                            PMSetupEdit = IPMSetupEdit5
                            DataLogSettingsTemp = MainStartup.DataLogSettings5
                            Variables = IVariables5
                            PidSets = IPidSets5
                            Analog = IAnalog5
                            ReportSettingsTemp = MainStartup.ReportSettings5
                            Database = IDatabase5
                            Database.Text = "Database Setup 5"
                            Tolerance = ITolerance5
                            Tolerance.Text = "Tolerance 5"


                        ' A minus sign is removed with the other non-digits, so "-6" parses as 6
                        ' and lands here rather than being rejected as negative. Because only
                        ' digits survive the Replace, Setup can never be negative, and the only
                        ' value below 1 it can take is 0.
                        Case 6
                            SetupInfoTemp = MainStartup.SetupInfo6
                            ComPort = MainStartup.AxMbaxp6
                            ControlMain = MainStartup.ControlMain6
                            ControlMain.Name = "ControlMain6"
                            Control = IControl6
                            Alarm1 = IAlarm1_6
                            Alarm1.Text = "Alarm 6"
                            Alarm2 = IAlarm2_6
                            Alarm2.Text = "Alarm 6"
                            SetupGraph = ISetupGraph6
                            SetupInfoTemp = MainStartup.SetupInfo6
                            Tune = Itune6
                            FileName = "SettingsF4T6.XML"
                            DataLogSetup = IDataLogSetup6
                            Limit = ILimit6
                            Limit.Text = "Limit 6"
                            ViewData = IViewData6
                            Profile1 = IProfile1_6
                            Profile1.Text = "Profile Viewer 6"
                            SetupEdit = ISetupEdit6
                            F4SetupEdit = IF4SetupEdit6
                            SoftAlarms = ISoftAlarms6
                            ProfileEditor = IProfileEditor6
                            PMSetupEdit = IPMSetupEdit6
                            DataLogSettingsTemp = MainStartup.DataLogSettings6
                            Variables = IVariables6
                            PidSets = IPidSets6
                            Analog = IAnalog6
                            ReportSettingsTemp = MainStartup.ReportSettings6
                            Database = IDatabase6
                            Database.Text = "Database Setup 6"
                            Tolerance = ITolerance6
                            Tolerance.Text = "Tolerance 6"
                        ' Decimal points are stripped like any other symbol. "7" reaches this
                        ' case, but "7.0" joins to 70, which has no case, so nothing is assigned
                        ' in the Select. The port step then works on the SetupInfoTemp the caller
                        ' passed in.
                        Case 7
                            SetupInfoTemp = MainStartup.SetupInfo7
                            ComPort = MainStartup.AxMbaxp7
                            ControlMain = MainStartup.ControlMain7
                            ControlMain.Name = "ControlMain7"
                            Control = IControl7
                            Alarm1 = IAlarm1_7
                            Alarm1.Text = "Alarm 7"
                            Alarm2 = IAlarm2_7
                            Alarm2.Text = "Alarm 7"
                            SetupGraph = ISetupGraph7
                            SetupInfoTemp = MainStartup.SetupInfo7
                            Tune = Itune7
                            FileName = "SettingsF4T7.XML"
                            DataLogSetup = IDataLogSetup7
                            Limit = ILimit7
                            Limit.Text = "Limit 7"
                            ViewData = IViewData7
                            Profile1 = IProfile1_7
                            Profile1.Text = "Profile Viewer 7"
                            SetupEdit = ISetupEdit7
                            F4SetupEdit = IF4SetupEdit7
                            SoftAlarms = ISoftAlarms7
                            ProfileEditor = IProfileEditor7
                            PMSetupEdit = IPMSetupEdit7
                            DataLogSettingsTemp = MainStartup.DataLogSettings7
                            Variables = IVariables7
                            PidSets = IPidSets7
                            Analog = IAnalog7
                            ReportSettingsTemp = MainStartup.ReportSettings7
                            Database = IDatabase7
                            Database.Text = "Database Setup 7"
                            Tolerance = ITolerance7
                            Tolerance.Text = "Tolerance 7"
                        ' Letters between digits vanish as well. "0x8" becomes "08", which parses
                        ' to 8 and selects this case; it is never read as a hexadecimal value.
                        Case 8
                            SetupInfoTemp = MainStartup.SetupInfo8
                            ComPort = MainStartup.AxMbaxp8
                            ControlMain = MainStartup.ControlMain8
                            ControlMain.Name = "ControlMain8"
                            Control = IControl8
                            Alarm1 = IAlarm1_8
                            Alarm1.Text = "Alarm 8"
                            Alarm2 = IAlarm2_8
                            Alarm2.Text = "Alarm 8"
                            SetupGraph = ISetupGraph8
                            SetupInfoTemp = MainStartup.SetupInfo8
                            Tune = Itune8
                            FileName = "SettingsF4T8.XML"
                            DataLogSetup = IDataLogSetup8
                            Limit = ILimit8
                            Limit.Text = "Limit 8"
                            ViewData = IViewData8
                            Profile1 = IProfile1_8
                            Profile1.Text = "Profile Viewer 8"
                            SetupEdit = ISetupEdit8
                            F4SetupEdit = IF4SetupEdit8
                            SoftAlarms = ISoftAlarms8
                            ProfileEditor = IProfileEditor8
                            PMSetupEdit = IPMSetupEdit8
                            DataLogSettingsTemp = MainStartup.DataLogSettings8
                            Variables = IVariables8
                            PidSets = IPidSets8
                            Analog = IAnalog8
                            ReportSettingsTemp = MainStartup.ReportSettings8
                            Database = IDatabase8
                            Database.Text = "Database Setup 8"
                            Tolerance = ITolerance8
                            Tolerance.Text = "Tolerance 8"
                        ' Unit 9 is the last single-digit case. A label whose digits form a
                        ' two-digit number starting with 9, such as "95", has no case and assigns
                        ' nothing.
                        Case 9
                            SetupInfoTemp = MainStartup.SetupInfo9
                            ComPort = MainStartup.AxMbaxp9
                            ControlMain = MainStartup.ControlMain9
                            ControlMain.Name = "ControlMain9"
                            Control = IControl9
                            Alarm1 = IAlarm1_9
                            Alarm1.Text = "Alarm 9"
                            Alarm2 = IAlarm2_9
                            Alarm2.Text = "Alarm 9"
                            SetupGraph = ISetupGraph9
                            SetupInfoTemp = MainStartup.SetupInfo9
                            Tune = Itune9
                            FileName = "SettingsF4T9.XML"
                            DataLogSetup = IDataLogSetup9
                            Limit = ILimit9
                            Limit.Text = "Limit 9"
                            ViewData = IViewData9
                            Profile1 = IProfile1_9
                            Profile1.Text = "Profile Viewer 9"
                            SetupEdit = ISetupEdit9
                            F4SetupEdit = IF4SetupEdit9
                            SoftAlarms = ISoftAlarms9
                            ProfileEditor = IProfileEditor9
                            PMSetupEdit = IPMSetupEdit9
                            DataLogSettingsTemp = MainStartup.DataLogSettings9
                            Variables = IVariables9
                            PidSets = IPidSets9
                            Analog = IAnalog9
                            ReportSettingsTemp = MainStartup.ReportSettings9
                            Database = IDatabase9
                            Database.Text = "Database Setup 9"
                            Tolerance = ITolerance9
                            Tolerance.Text = "Tolerance 9"
                        ' Case 10 is reached by "10", and equally by "1 0" or "Unit 1, Loop 0",
                        ' since spaces and the comma are removed before parsing. It is the last
                        ' case that writes a Profile1 title and the last that assigns
                        ' SetupInfoTemp twice.
                        Case 10
                            SetupInfoTemp = MainStartup.SetupInfo10
                            ComPort = MainStartup.AxMbaxp10
                            ControlMain = MainStartup.ControlMain10
                            ControlMain.Name = "ControlMain10"
                            Control = IControl10
                            Alarm1 = IAlarm1_10
                            Alarm1.Text = "Alarm 10"
                            Alarm2 = IAlarm2_10
                            Alarm2.Text = "Alarm 10"
                            SetupGraph = ISetupGraph10
                            SetupInfoTemp = MainStartup.SetupInfo10
                            ' This source name is spelled ITune10, while the other cases use Itune
                            ' with a lower-case t. Visual Basic ignores case in identifiers, so
                            ' ITune10 and Itune10 are the same name, and changing the spelling to
                            ' match the other cases leaves the behaviour as it is.
                            Tune = ITune10
                            FileName = "SettingsF4T10.XML"
                            DataLogSetup = IDataLogSetup10
                            Limit = ILimit10
                            Limit.Text = "Limit 10"
                            ViewData = IViewData10
                            Profile1 = IProfile1_10
                            Profile1.Text = "Profile Viewer 10"
                            SetupEdit = ISetupEdit10
                            F4SetupEdit = IF4SetupEdit10
                            SoftAlarms = ISoftAlarms10
                            ProfileEditor = IProfileEditor10
                            PMSetupEdit = IPMSetupEdit10
                            DataLogSettingsTemp = MainStartup.DataLogSettings10
                            Variables = IVariables10
                            PidSets = IPidSets10
                            Analog = IAnalog10
                            ReportSettingsTemp = MainStartup.ReportSettings10
                            Database = IDatabase10
                            Database.Text = "Database Setup 10"
                            Tolerance = ITolerance10
                            Tolerance.Text = "Tolerance 10"
                        ' Case 11 is also the target of "1-1" or "Unit 1 Loop 1". From here to
                        ' Case 50, each case assigns SetupInfoTemp only once, as its first line,
                        ' so that single line is what the port step reads.
                        Case 11
                            SetupInfoTemp = MainStartup.SetupInfo11
                            ComPort = MainStartup.AxMbaxp11
                            ControlMain = MainStartup.ControlMain11
                            ControlMain.Name = "ControlMain11"
                            Control = IControl11
                            Alarm1 = IAlarm1_11
                            Alarm1.Text = "Alarm 11"
                            Alarm2 = IAlarm2_11
                            Alarm2.Text = "Alarm 11"
                            SetupGraph = ISetupGraph11
                            Tune = Itune11
                            FileName = "SettingsF4T11.XML"
                            DataLogSetup = IDataLogSetup11
                            Limit = ILimit11
                            Limit.Text = "Limit 11"
                            ViewData = IViewData11
                            ' From Case 11 on, Profile1 is assigned but its Text is not set. The
                            ' viewer for unit 11 keeps whatever title it already has. Only Cases 1
                            ' to 10 write "Profile Viewer" plus the unit number.
                            Profile1 = IProfile1_11
                            SetupEdit = ISetupEdit11
                            F4SetupEdit = IF4SetupEdit11
                            SoftAlarms = ISoftAlarms11
                            ProfileEditor = IProfileEditor11
                            PMSetupEdit = IPMSetupEdit11
                            DataLogSettingsTemp = MainStartup.DataLogSettings11
                            Variables = IVariables11
                            PidSets = IPidSets11
                            Analog = IAnalog11
                            ReportSettingsTemp = MainStartup.ReportSettings11
                            Database = IDatabase11
                            Database.Text = "Database Setup 11"
                            Tolerance = ITolerance11
                            Tolerance.Text = "Tolerance 11"
                        ' Joined digits decide the case, so "Station 12" and "1 of 2" both reach
                        ' this case and return unit 12's objects, including FileName
                        ' "SettingsF4T12.XML".
                        Case 12
                            SetupInfoTemp = MainStartup.SetupInfo12
                            ComPort = MainStartup.AxMbaxp12
                            ControlMain = MainStartup.ControlMain12
                            ControlMain.Name = "ControlMain12"
                            Control = IControl12
                            Alarm1 = IAlarm1_12
                            Alarm1.Text = "Alarm 12"
                            Alarm2 = IAlarm2_12
                            Alarm2.Text = "Alarm 12"
                            SetupGraph = ISetupGraph12
                            Tune = Itune12
                            FileName = "SettingsF4T12.XML"
                            DataLogSetup = IDataLogSetup12
                            Limit = ILimit12
                            Limit.Text = "Limit 12"
                            ViewData = IViewData12
                            Profile1 = IProfile1_12
                            SetupEdit = ISetupEdit12
                            F4SetupEdit = IF4SetupEdit12
                            SoftAlarms = ISoftAlarms12
                            ProfileEditor = IProfileEditor12
                            PMSetupEdit = IPMSetupEdit12
                            DataLogSettingsTemp = MainStartup.DataLogSettings12
                            Variables = IVariables12
                            PidSets = IPidSets12
                            Analog = IAnalog12
                            ReportSettingsTemp = MainStartup.ReportSettings12
                            Database = IDatabase12
                            Database.Text = "Database Setup 12"
                            Tolerance = ITolerance12
                            Tolerance.Text = "Tolerance 12"
                        ' Trace for "Unit 13" with SetupInfo13.ComPortNumber = 4. Setup becomes
                        ' 13, and this case assigns unit 13's objects, including ComPort =
                        ' AxMbaxp13. The port step then replaces ComPort with AxMbaxp4.
                        ' SetupInfoTemp, FileName "SettingsF4T13.XML" and all the windows stay
                        ' unit 13's.
                        Case 13
                            SetupInfoTemp = MainStartup.SetupInfo13
                            ComPort = MainStartup.AxMbaxp13
                            ControlMain = MainStartup.ControlMain13
                            ControlMain.Name = "ControlMain13"
                            Control = IControl13
                            Alarm1 = IAlarm1_13
                            Alarm1.Text = "Alarm 13"
                            Alarm2 = IAlarm2_13
                            Alarm2.Text = "Alarm 13"
                            SetupGraph = ISetupGraph13
                            Tune = Itune13
                            FileName = "SettingsF4T13.XML"
                            DataLogSetup = IDataLogSetup13
                            Limit = ILimit13
                            Limit.Text = "Limit 13"
                            ViewData = IViewData13
                            Profile1 = IProfile1_13
                            SetupEdit = ISetupEdit13
                            F4SetupEdit = IF4SetupEdit13
                            SoftAlarms = ISoftAlarms13
                            ProfileEditor = IProfileEditor13
                            PMSetupEdit = IPMSetupEdit13
                            DataLogSettingsTemp = MainStartup.DataLogSettings13
                            Variables = IVariables13
                            PidSets = IPidSets13
                            Analog = IAnalog13
                            ReportSettingsTemp = MainStartup.ReportSettings13
                            Database = IDatabase13
                            Database.Text = "Database Setup 13"
                            Tolerance = ITolerance13
                            Tolerance.Text = "Tolerance 13"
                        ' If ILimit14 is Nothing, the Limit.Text line throws. The caller then
                        ' holds unit 14's setup, link, main control, control, alarm windows,
                        ' graph, tune, file name and data log window, with Nothing in Limit.
                        ' ViewData and every argument after it keep the caller's earlier values,
                        ' and the port step does not run.
                        Case 14
                            SetupInfoTemp = MainStartup.SetupInfo14
                            ComPort = MainStartup.AxMbaxp14
                            ControlMain = MainStartup.ControlMain14
                            ControlMain.Name = "ControlMain14"
                            Control = IControl14
                            Alarm1 = IAlarm1_14
                            Alarm1.Text = "Alarm 14"
                            Alarm2 = IAlarm2_14
                            Alarm2.Text = "Alarm 14"
                            SetupGraph = ISetupGraph14
                            Tune = Itune14
                            FileName = "SettingsF4T14.XML"
                            DataLogSetup = IDataLogSetup14
                            Limit = ILimit14
                            Limit.Text = "Limit 14"
                            ViewData = IViewData14
                            Profile1 = IProfile1_14
                            SetupEdit = ISetupEdit14
                            F4SetupEdit = IF4SetupEdit14
                            SoftAlarms = ISoftAlarms14
                            ProfileEditor = IProfileEditor14
                            PMSetupEdit = IPMSetupEdit14
                            DataLogSettingsTemp = MainStartup.DataLogSettings14
                            Variables = IVariables14
                            PidSets = IPidSets14
                            Analog = IAnalog14
                            ReportSettingsTemp = MainStartup.ReportSettings14
                            Database = IDatabase14
                            Database.Text = "Database Setup 14"
                            Tolerance = ITolerance14
                            Tolerance.Text = "Tolerance 14"
                        ' Cases 11 to 20 assign the same arguments as Cases 1 to 10 and write the
                        ' same titles, except Profile1's. For any unit from 1 to 20, 25 of the 26
                        ' arguments change, and FormText is the only one left alone.
                        Case 15
                            SetupInfoTemp = MainStartup.SetupInfo15
                            ComPort = MainStartup.AxMbaxp15
                            ControlMain = MainStartup.ControlMain15
                            ControlMain.Name = "ControlMain15"
                            Control = IControl15
                            Alarm1 = IAlarm1_15
                            Alarm1.Text = "Alarm 15"
                            Alarm2 = IAlarm2_15
                            Alarm2.Text = "Alarm 15"
                            SetupGraph = ISetupGraph15
                            Tune = Itune15
                            FileName = "SettingsF4T15.XML"
                            DataLogSetup = IDataLogSetup15
                            Limit = ILimit15
                            Limit.Text = "Limit 15"
                            ViewData = IViewData15
                            Profile1 = IProfile1_15
                            SetupEdit = ISetupEdit15
                            F4SetupEdit = IF4SetupEdit15
                            SoftAlarms = ISoftAlarms15
                            ProfileEditor = IProfileEditor15
                            PMSetupEdit = IPMSetupEdit15
                            DataLogSettingsTemp = MainStartup.DataLogSettings15
                            Variables = IVariables15
                            PidSets = IPidSets15
                            Analog = IAnalog15
                            ReportSettingsTemp = MainStartup.ReportSettings15
                            Database = IDatabase15
                            Database.Text = "Database Setup 15"
                            Tolerance = ITolerance15
                            Tolerance.Text = "Tolerance 15"
                        ' Digits embedded in a word count too. "Zone16" and "F16" both reduce to
                        ' 16 and select this case.
                        Case 16
                            SetupInfoTemp = MainStartup.SetupInfo16
                            ComPort = MainStartup.AxMbaxp16
                            ControlMain = MainStartup.ControlMain16
                            ControlMain.Name = "ControlMain16"
                            Control = IControl16
                            Alarm1 = IAlarm1_16
                            Alarm1.Text = "Alarm 16"
                            Alarm2 = IAlarm2_16
                            Alarm2.Text = "Alarm 16"
                            SetupGraph = ISetupGraph16
                            Tune = Itune16
                            FileName = "SettingsF4T16.XML"
                            DataLogSetup = IDataLogSetup16
                            Limit = ILimit16
                            Limit.Text = "Limit 16"
                            ViewData = IViewData16
                            Profile1 = IProfile1_16
                            SetupEdit = ISetupEdit16
                            F4SetupEdit = IF4SetupEdit16
                            SoftAlarms = ISoftAlarms16
                            ProfileEditor = IProfileEditor16
                            PMSetupEdit = IPMSetupEdit16
                            DataLogSettingsTemp = MainStartup.DataLogSettings16
                            Variables = IVariables16
                            PidSets = IPidSets16
                            Analog = IAnalog16
                            ReportSettingsTemp = MainStartup.ReportSettings16
                            Database = IDatabase16
                            Database.Text = "Database Setup 16"
                            Tolerance = ITolerance16
                            Tolerance.Text = "Tolerance 16"
                        ' The file name produced here, "SettingsF4T17.XML", differs from unit 1's
                        ' "SettingsF4T1.XML" and unit 7's "SettingsF4T7.XML". Each of the 50 cases
                        ' yields its own distinct name, so units never share a settings file name.
                        Case 17
                            SetupInfoTemp = MainStartup.SetupInfo17
                            ComPort = MainStartup.AxMbaxp17
                            ControlMain = MainStartup.ControlMain17
                            ControlMain.Name = "ControlMain17"
                            Control = IControl17
                            Alarm1 = IAlarm1_17
                            Alarm1.Text = "Alarm 17"
                            Alarm2 = IAlarm2_17
                            Alarm2.Text = "Alarm 17"
                            SetupGraph = ISetupGraph17
                            Tune = Itune17
                            FileName = "SettingsF4T17.XML"
                            DataLogSetup = IDataLogSetup17
                            Limit = ILimit17
                            Limit.Text = "Limit 17"
                            ViewData = IViewData17
                            Profile1 = IProfile1_17
                            SetupEdit = ISetupEdit17
                            F4SetupEdit = IF4SetupEdit17
                            SoftAlarms = ISoftAlarms17
                            ProfileEditor = IProfileEditor17
                            PMSetupEdit = IPMSetupEdit17
                            DataLogSettingsTemp = MainStartup.DataLogSettings17
                            Variables = IVariables17
                            PidSets = IPidSets17
                            Analog = IAnalog17
                            ReportSettingsTemp = MainStartup.ReportSettings17
                            Database = IDatabase17
                            Database.Text = "Database Setup 17"
                            Tolerance = ITolerance17
                            Tolerance.Text = "Tolerance 17"
                        ' Apart from the link that the port step may swap in, every object this
                        ' case hands back carries the number 18, from SetupInfo18 through
                        ' IDatabase18.
                        Case 18
                            SetupInfoTemp = MainStartup.SetupInfo18
                            ComPort = MainStartup.AxMbaxp18
                            ControlMain = MainStartup.ControlMain18
                            ControlMain.Name = "ControlMain18"
                            Control = IControl18
                            Alarm1 = IAlarm1_18
                            Alarm1.Text = "Alarm 18"
                            Alarm2 = IAlarm2_18
                            Alarm2.Text = "Alarm 18"
                            SetupGraph = ISetupGraph18
                            Tune = Itune18
                            FileName = "SettingsF4T18.XML"
                            DataLogSetup = IDataLogSetup18
                            Limit = ILimit18
                            Limit.Text = "Limit 18"
                            ViewData = IViewData18
                            Profile1 = IProfile1_18
                            SetupEdit = ISetupEdit18
                            F4SetupEdit = IF4SetupEdit18
                            SoftAlarms = ISoftAlarms18
                            ProfileEditor = IProfileEditor18
                            PMSetupEdit = IPMSetupEdit18
                            DataLogSettingsTemp = MainStartup.DataLogSettings18
                            Variables = IVariables18
                            PidSets = IPidSets18
                            Analog = IAnalog18
                            ReportSettingsTemp = MainStartup.ReportSettings18
                            Database = IDatabase18
                            Database.Text = "Database Setup 18"
                            Tolerance = ITolerance18
                            Tolerance.Text = "Tolerance 18"
                        ' Only text whose digits join to exactly 19 lands here. "19a" and "x19"
                        ' do. "190" and "1.9.0" do not, since both become 190, which has no case.
                        Case 19
                            SetupInfoTemp = MainStartup.SetupInfo19
                            ComPort = MainStartup.AxMbaxp19
                            ControlMain = MainStartup.ControlMain19
                            ControlMain.Name = "ControlMain19"
                            Control = IControl19
                            Alarm1 = IAlarm1_19
                            Alarm1.Text = "Alarm 19"
                            Alarm2 = IAlarm2_19
                            Alarm2.Text = "Alarm 19"
                            SetupGraph = ISetupGraph19
                            Tune = Itune19
                            FileName = "SettingsF4T19.XML"
                            DataLogSetup = IDataLogSetup19
                            Limit = ILimit19
                            Limit.Text = "Limit 19"
                            ViewData = IViewData19
                            Profile1 = IProfile1_19
                            SetupEdit = ISetupEdit19
                            F4SetupEdit = IF4SetupEdit19
                            SoftAlarms = ISoftAlarms19
                            ProfileEditor = IProfileEditor19
                            PMSetupEdit = IPMSetupEdit19
                            DataLogSettingsTemp = MainStartup.DataLogSettings19
                            Variables = IVariables19
                            PidSets = IPidSets19
                            Analog = IAnalog19
                            ReportSettingsTemp = MainStartup.ReportSettings19
                            Database = IDatabase19
                            Database.Text = "Database Setup 19"
                            Tolerance = ITolerance19
                            Tolerance.Text = "Tolerance 19"
                        ' Case 20 is the last case that assigns PidSets, Tolerance and the
                        ' Tolerance title. Suppose a caller selects unit 20 and then, with the
                        ' same variables, any unit from 21 to 50. The second call returns unit
                        ' 20's PidSets and Tolerance unchanged.
                        Case 20
                            SetupInfoTemp = MainStartup.SetupInfo20
                            ComPort = MainStartup.AxMbaxp20
                            ControlMain = MainStartup.ControlMain20
                            ControlMain.Name = "ControlMain20"
                            Control = IControl20
                            Alarm1 = IAlarm1_20
                            Alarm1.Text = "Alarm 20"
                            Alarm2 = IAlarm2_20
                            Alarm2.Text = "Alarm 20"
                            SetupGraph = ISetupGraph20
                            Tune = Itune20
                            FileName = "SettingsF4T20.XML"
                            DataLogSetup = IDataLogSetup20
                            Limit = ILimit20
                            Limit.Text = "Limit 20"
                            ViewData = IViewData20
                            Profile1 = IProfile1_20
                            SetupEdit = ISetupEdit20
                            F4SetupEdit = IF4SetupEdit20
                            SoftAlarms = ISoftAlarms20
                            ProfileEditor = IProfileEditor20
                            PMSetupEdit = IPMSetupEdit20
                            DataLogSettingsTemp = MainStartup.DataLogSettings20
                            Variables = IVariables20
                            PidSets = IPidSets20
                            Analog = IAnalog20
                            ReportSettingsTemp = MainStartup.ReportSettings20
                            Database = IDatabase20
                            Database.Text = "Database Setup 20"
                            Tolerance = ITolerance20
                            Tolerance.Text = "Tolerance 20"
                        ' Cases 21 to 25 assign 23 of the 26 arguments: everything except
                        ' FormText, PidSets and Tolerance. Analog is still assigned, now directly
                        ' after Variables.
                        Case 21
                            SetupInfoTemp = MainStartup.SetupInfo21
                            ComPort = MainStartup.AxMbaxp21
                            ControlMain = MainStartup.ControlMain21
                            ControlMain.Name = "ControlMain21"
                            Control = IControl21
                            Alarm1 = IAlarm1_21
                            Alarm1.Text = "Alarm 21"
                            Alarm2 = IAlarm2_21
                            Alarm2.Text = "Alarm 21"
                            SetupGraph = ISetupGraph21
                            Tune = Itune21
                            FileName = "SettingsF4T21.XML"
                            DataLogSetup = IDataLogSetup21
                            Limit = ILimit21
                            Limit.Text = "Limit 21"
                            ViewData = IViewData21
                            Profile1 = IProfile1_21
                            SetupEdit = ISetupEdit21
                            F4SetupEdit = IF4SetupEdit21
                            SoftAlarms = ISoftAlarms21
                            ProfileEditor = IProfileEditor21
                            PMSetupEdit = IPMSetupEdit21
                            DataLogSettingsTemp = MainStartup.DataLogSettings21
                            Variables = IVariables21
                            Analog = IAnalog21
                            ReportSettingsTemp = MainStartup.ReportSettings21
                            Database = IDatabase21
                            ' In Cases 21 to 50, the Database title is the last statement of the
                            ' case. A Nothing database object therefore throws only after every
                            ' other argument for the unit has been assigned. The port step is then
                            ' skipped, and ComPort keeps the per-unit default.
                            Database.Text = "Database Setup 21"
                        ' For unit 22, a setup with ComPortNumber -1 fails the > 0 test, so
                        ' ComPort stays MainStartup.AxMbaxp22. With ComPortNumber 22, the port
                        ' step assigns that same object again, and the result is identical.
                        Case 22
                            SetupInfoTemp = MainStartup.SetupInfo22
                            ComPort = MainStartup.AxMbaxp22
                            ControlMain = MainStartup.ControlMain22
                            ControlMain.Name = "ControlMain22"
                            Control = IControl22
                            Alarm1 = IAlarm1_22
                            Alarm1.Text = "Alarm 22"
                            Alarm2 = IAlarm2_22
                            Alarm2.Text = "Alarm 22"
                            SetupGraph = ISetupGraph22
                            Tune = Itune22
                            FileName = "SettingsF4T22.XML"
                            DataLogSetup = IDataLogSetup22
                            Limit = ILimit22
                            Limit.Text = "Limit 22"
                            ViewData = IViewData22
                            Profile1 = IProfile1_22
                            SetupEdit = ISetupEdit22
                            F4SetupEdit = IF4SetupEdit22
                            SoftAlarms = ISoftAlarms22
                            ProfileEditor = IProfileEditor22
                            PMSetupEdit = IPMSetupEdit22
                            DataLogSettingsTemp = MainStartup.DataLogSettings22
                            Variables = IVariables22
                            Analog = IAnalog22
                            ReportSettingsTemp = MainStartup.ReportSettings22
                            Database = IDatabase22
                            Database.Text = "Database Setup 22"
                        ' No line in this case reads SetupInfoTemp, so a Nothing
                        ' MainStartup.SetupInfo23 does not stop the case. Every assignment for
                        ' unit 23 completes. The exception comes only when the port step reads
                        ' ComPortNumber, which leaves ComPort at AxMbaxp23.
                        Case 23
                            SetupInfoTemp = MainStartup.SetupInfo23
                            ComPort = MainStartup.AxMbaxp23
                            ControlMain = MainStartup.ControlMain23
                            ControlMain.Name = "ControlMain23"
                            Control = IControl23
                            Alarm1 = IAlarm1_23
                            Alarm1.Text = "Alarm 23"
                            Alarm2 = IAlarm2_23
                            Alarm2.Text = "Alarm 23"
                            SetupGraph = ISetupGraph23
                            Tune = Itune23
                            FileName = "SettingsF4T23.XML"
                            DataLogSetup = IDataLogSetup23
                            Limit = ILimit23
                            Limit.Text = "Limit 23"
                            ViewData = IViewData23
                            Profile1 = IProfile1_23
                            SetupEdit = ISetupEdit23
                            F4SetupEdit = IF4SetupEdit23
                            SoftAlarms = ISoftAlarms23
                            ProfileEditor = IProfileEditor23
                            PMSetupEdit = IPMSetupEdit23
                            DataLogSettingsTemp = MainStartup.DataLogSettings23
                            Variables = IVariables23
                            Analog = IAnalog23
                            ReportSettingsTemp = MainStartup.ReportSettings23
                            Database = IDatabase23
                            Database.Text = "Database Setup 23"
                        ' Separators between the two digits are ignored, so "2 4", "2.4" and "24"
                        ' all select unit 24.
                        Case 24
                            SetupInfoTemp = MainStartup.SetupInfo24
                            ComPort = MainStartup.AxMbaxp24
                            ControlMain = MainStartup.ControlMain24
                            ControlMain.Name = "ControlMain24"
                            Control = IControl24
                            Alarm1 = IAlarm1_24
                            Alarm1.Text = "Alarm 24"
                            Alarm2 = IAlarm2_24
                            Alarm2.Text = "Alarm 24"
                            SetupGraph = ISetupGraph24
                            Tune = Itune24
                            FileName = "SettingsF4T24.XML"
                            DataLogSetup = IDataLogSetup24
                            Limit = ILimit24
                            Limit.Text = "Limit 24"
                            ViewData = IViewData24
                            Profile1 = IProfile1_24
                            SetupEdit = ISetupEdit24
                            F4SetupEdit = IF4SetupEdit24
                            SoftAlarms = ISoftAlarms24
                            ProfileEditor = IProfileEditor24
                            PMSetupEdit = IPMSetupEdit24
                            DataLogSettingsTemp = MainStartup.DataLogSettings24
                            Variables = IVariables24
                            Analog = IAnalog24
                            ReportSettingsTemp = MainStartup.ReportSettings24
                            Database = IDatabase24
                            Database.Text = "Database Setup 24"
                        ' Case 25 is the last case that assigns Analog. With PidSets and Tolerance
                        ' already unassigned from Case 21 on, units above 25 change three fewer
                        ' arguments than units 1 to 20.
                        Case 25
                            SetupInfoTemp = MainStartup.SetupInfo25
                            ComPort = MainStartup.AxMbaxp25
                            ControlMain = MainStartup.ControlMain25
                            ControlMain.Name = "ControlMain25"
                            Control = IControl25
                            Alarm1 = IAlarm1_25
                            Alarm1.Text = "Alarm 25"
                            Alarm2 = IAlarm2_25
                            Alarm2.Text = "Alarm 25"
                            SetupGraph = ISetupGraph25
                            Tune = Itune25
                            FileName = "SettingsF4T25.XML"
                            DataLogSetup = IDataLogSetup25
                            Limit = ILimit25
                            Limit.Text = "Limit 25"
                            ViewData = IViewData25
                            Profile1 = IProfile1_25
                            SetupEdit = ISetupEdit25
                            F4SetupEdit = IF4SetupEdit25
                            SoftAlarms = ISoftAlarms25
                            ProfileEditor = IProfileEditor25
                            PMSetupEdit = IPMSetupEdit25
                            DataLogSettingsTemp = MainStartup.DataLogSettings25
                            Variables = IVariables25
                            Analog = IAnalog25
                            ReportSettingsTemp = MainStartup.ReportSettings25
                            Database = IDatabase25
                            Database.Text = "Database Setup 25"
                        ' Cases 26 to 50 assign 22 of the 26 arguments. FormText, Analog, PidSets
                        ' and Tolerance keep the values the caller passed. A call for 26 right
                        ' after one for 12 with the same variables therefore leaves Analog,
                        ' PidSets and Tolerance holding unit 12's objects, next to unit 26's setup
                        ' and windows.
                        Case 26
                            SetupInfoTemp = MainStartup.SetupInfo26
                            ComPort = MainStartup.AxMbaxp26
                            ControlMain = MainStartup.ControlMain26
                            ControlMain.Name = "ControlMain26"
                            Control = IControl26
                            Alarm1 = IAlarm1_26
                            Alarm1.Text = "Alarm 26"
                            Alarm2 = IAlarm2_26
                            Alarm2.Text = "Alarm 26"
                            SetupGraph = ISetupGraph26
                            Tune = Itune26
                            FileName = "SettingsF4T26.XML"
                            DataLogSetup = IDataLogSetup26
                            Limit = ILimit26
                            Limit.Text = "Limit 26"
                            ViewData = IViewData26
                            Profile1 = IProfile1_26
                            SetupEdit = ISetupEdit26
                            F4SetupEdit = IF4SetupEdit26
                            SoftAlarms = ISoftAlarms26
                            ProfileEditor = IProfileEditor26
                            PMSetupEdit = IPMSetupEdit26
                            DataLogSettingsTemp = MainStartup.DataLogSettings26
                            Variables = IVariables26
                            ReportSettingsTemp = MainStartup.ReportSettings26
                            Database = IDatabase26
                            Database.Text = "Database Setup 26"
                        ' A label whose digits run past the unit number selects nothing. "Unit 27
                        ' Bay 3" joins to 273, which has no case, so only the port step runs,
                        ' against the SetupInfoTemp the caller passed.
                        Case 27
                            SetupInfoTemp = MainStartup.SetupInfo27
                            ComPort = MainStartup.AxMbaxp27
                            ControlMain = MainStartup.ControlMain27
                            ControlMain.Name = "ControlMain27"
                            Control = IControl27
                            Alarm1 = IAlarm1_27
                            Alarm1.Text = "Alarm 27"
                            Alarm2 = IAlarm2_27
                            Alarm2.Text = "Alarm 27"
                            SetupGraph = ISetupGraph27
                            Tune = Itune27
                            FileName = "SettingsF4T27.XML"
                            DataLogSetup = IDataLogSetup27
                            Limit = ILimit27
                            Limit.Text = "Limit 27"
                            ViewData = IViewData27
                            Profile1 = IProfile1_27
                            SetupEdit = ISetupEdit27
                            F4SetupEdit = IF4SetupEdit27
                            SoftAlarms = ISoftAlarms27
                            ProfileEditor = IProfileEditor27
                            PMSetupEdit = IPMSetupEdit27
                            DataLogSettingsTemp = MainStartup.DataLogSettings27
                            Variables = IVariables27
                            ReportSettingsTemp = MainStartup.ReportSettings27
                            Database = IDatabase27
                            Database.Text = "Database Setup 27"
                        ' After this case, ControlMain.Name is "ControlMain28", the same text as
                        ' the MainStartup member it was read from. Selecting 28 again writes the
                        ' same name again, so repeated calls leave it unchanged.
                        Case 28
                            SetupInfoTemp = MainStartup.SetupInfo28
                            ComPort = MainStartup.AxMbaxp28
                            ControlMain = MainStartup.ControlMain28
                            ControlMain.Name = "ControlMain28"
                            Control = IControl28
                            Alarm1 = IAlarm1_28
                            Alarm1.Text = "Alarm 28"
                            Alarm2 = IAlarm2_28
                            Alarm2.Text = "Alarm 28"
                            SetupGraph = ISetupGraph28
                            Tune = Itune28
                            FileName = "SettingsF4T28.XML"
                            DataLogSetup = IDataLogSetup28
                            Limit = ILimit28
                            Limit.Text = "Limit 28"
                            ViewData = IViewData28
                            Profile1 = IProfile1_28
                            SetupEdit = ISetupEdit28
                            F4SetupEdit = IF4SetupEdit28
                            SoftAlarms = ISoftAlarms28
                            ProfileEditor = IProfileEditor28
                            PMSetupEdit = IPMSetupEdit28
                            DataLogSettingsTemp = MainStartup.DataLogSettings28
                            Variables = IVariables28
                            ReportSettingsTemp = MainStartup.ReportSettings28
                            Database = IDatabase28
                            Database.Text = "Database Setup 28"
                        ' The titles written here are fixed text for unit 29 and are not built
                        ' from the caller's label. "Unit 029" and "29" both give "Limit 29" and
                        ' "Database Setup 29".
                        Case 29
                            SetupInfoTemp = MainStartup.SetupInfo29
                            ComPort = MainStartup.AxMbaxp29
                            ControlMain = MainStartup.ControlMain29
                            ControlMain.Name = "ControlMain29"
                            Control = IControl29
                            Alarm1 = IAlarm1_29
                            Alarm1.Text = "Alarm 29"
                            Alarm2 = IAlarm2_29
                            Alarm2.Text = "Alarm 29"
                            SetupGraph = ISetupGraph29
                            Tune = Itune29
                            FileName = "SettingsF4T29.XML"
                            DataLogSetup = IDataLogSetup29
                            Limit = ILimit29
                            Limit.Text = "Limit 29"
                            ViewData = IViewData29
                            Profile1 = IProfile1_29
                            SetupEdit = ISetupEdit29
                            F4SetupEdit = IF4SetupEdit29
                            SoftAlarms = ISoftAlarms29
                            ProfileEditor = IProfileEditor29
                            PMSetupEdit = IPMSetupEdit29
                            DataLogSettingsTemp = MainStartup.DataLogSettings29
                            Variables = IVariables29
                            ReportSettingsTemp = MainStartup.ReportSettings29
                            Database = IDatabase29
                            Database.Text = "Database Setup 29"
                        ' When SetupInfo30 names port 30, the port step assigns AxMbaxp30, the
                        ' object this case already chose. The two Selects agree whenever a unit's
                        ' port number equals its unit number.
                        Case 30
                            SetupInfoTemp = MainStartup.SetupInfo30
                            ComPort = MainStartup.AxMbaxp30
                            ControlMain = MainStartup.ControlMain30
                            ControlMain.Name = "ControlMain30"
                            Control = IControl30
                            Alarm1 = IAlarm1_30
                            Alarm1.Text = "Alarm 30"
                            Alarm2 = IAlarm2_30
                            Alarm2.Text = "Alarm 30"
                            SetupGraph = ISetupGraph30
                            Tune = Itune30
                            FileName = "SettingsF4T30.XML"
                            DataLogSetup = IDataLogSetup30
                            Limit = ILimit30
                            Limit.Text = "Limit 30"
                            ViewData = IViewData30
                            Profile1 = IProfile1_30
                            SetupEdit = ISetupEdit30
                            F4SetupEdit = IF4SetupEdit30
                            SoftAlarms = ISoftAlarms30
                            ProfileEditor = IProfileEditor30
                            PMSetupEdit = IPMSetupEdit30
                            DataLogSettingsTemp = MainStartup.DataLogSettings30
                            Variables = IVariables30
                            ReportSettingsTemp = MainStartup.ReportSettings30
                            Database = IDatabase30
                            Database.Text = "Database Setup 30"
                        ' Punctuation and padding never affect the result. "31", " 31 ", "(31)"
                        ' and "#31" all give 31 and reach this case.
                        Case 31
                            SetupInfoTemp = MainStartup.SetupInfo31
                            ComPort = MainStartup.AxMbaxp31
                            ControlMain = MainStartup.ControlMain31
                            ControlMain.Name = "ControlMain31"
                            Control = IControl31
                            Alarm1 = IAlarm1_31
                            Alarm1.Text = "Alarm 31"
                            Alarm2 = IAlarm2_31
                            Alarm2.Text = "Alarm 31"
                            SetupGraph = ISetupGraph31
                            Tune = Itune31
                            FileName = "SettingsF4T31.XML"
                            DataLogSetup = IDataLogSetup31
                            Limit = ILimit31
                            Limit.Text = "Limit 31"
                            ViewData = IViewData31
                            Profile1 = IProfile1_31
                            SetupEdit = ISetupEdit31
                            F4SetupEdit = IF4SetupEdit31
                            SoftAlarms = ISoftAlarms31
                            ProfileEditor = IProfileEditor31
                            PMSetupEdit = IPMSetupEdit31
                            DataLogSettingsTemp = MainStartup.DataLogSettings31
                            Variables = IVariables31
                            ReportSettingsTemp = MainStartup.ReportSettings31
                            Database = IDatabase31
                            Database.Text = "Database Setup 31"
                        ' Two numbers in one label merge into one. "Unit 3, Loop 2" becomes 32 and
                        ' selects this case, returning unit 32's objects rather than unit 3's.
                        Case 32
                            SetupInfoTemp = MainStartup.SetupInfo32
                            ComPort = MainStartup.AxMbaxp32
                            ControlMain = MainStartup.ControlMain32
                            ControlMain.Name = "ControlMain32"
                            Control = IControl32
                            Alarm1 = IAlarm1_32
                            Alarm1.Text = "Alarm 32"
                            Alarm2 = IAlarm2_32
                            Alarm2.Text = "Alarm 32"
                            SetupGraph = ISetupGraph32
                            Tune = Itune32
                            FileName = "SettingsF4T32.XML"
                            DataLogSetup = IDataLogSetup32
                            Limit = ILimit32
                            Limit.Text = "Limit 32"
                            ViewData = IViewData32
                            Profile1 = IProfile1_32
                            SetupEdit = ISetupEdit32
                            F4SetupEdit = IF4SetupEdit32
                            SoftAlarms = ISoftAlarms32
                            ProfileEditor = IProfileEditor32
                            PMSetupEdit = IPMSetupEdit32
                            DataLogSettingsTemp = MainStartup.DataLogSettings32
                            Variables = IVariables32
                            ReportSettingsTemp = MainStartup.ReportSettings32
                            Database = IDatabase32
                            Database.Text = "Database Setup 32"
                        ' If units 33 and 34 both have ComPortNumber 8 in their setups, calls for
                        ' either one return the same MainStartup.AxMbaxp8 in ComPort. Each unit
                        ' still gets its own setup, windows and file name.
                        Case 33
                            SetupInfoTemp = MainStartup.SetupInfo33
                            ComPort = MainStartup.AxMbaxp33
                            ControlMain = MainStartup.ControlMain33
                            ControlMain.Name = "ControlMain33"
                            Control = IControl33
                            Alarm1 = IAlarm1_33
                            Alarm1.Text = "Alarm 33"
                            Alarm2 = IAlarm2_33
                            Alarm2.Text = "Alarm 33"
                            SetupGraph = ISetupGraph33
                            Tune = Itune33
                            FileName = "SettingsF4T33.XML"
                            DataLogSetup = IDataLogSetup33
                            Limit = ILimit33
                            Limit.Text = "Limit 33"
                            ViewData = IViewData33
                            Profile1 = IProfile1_33
                            SetupEdit = ISetupEdit33
                            F4SetupEdit = IF4SetupEdit33
                            SoftAlarms = ISoftAlarms33
                            ProfileEditor = IProfileEditor33
                            PMSetupEdit = IPMSetupEdit33
                            DataLogSettingsTemp = MainStartup.DataLogSettings33
                            Variables = IVariables33
                            ReportSettingsTemp = MainStartup.ReportSettings33
                            Database = IDatabase33
                            Database.Text = "Database Setup 33"
                        ' If IAlarm1_34 is Nothing, the Alarm1 title line throws after Control is
                        ' assigned. Alarm1 then holds Nothing, and Alarm2 and every later argument
                        ' keep the caller's values; the port step does not run.
                        Case 34
                            SetupInfoTemp = MainStartup.SetupInfo34
                            ComPort = MainStartup.AxMbaxp34
                            ControlMain = MainStartup.ControlMain34
                            ControlMain.Name = "ControlMain34"
                            Control = IControl34
                            Alarm1 = IAlarm1_34
                            Alarm1.Text = "Alarm 34"
                            Alarm2 = IAlarm2_34
                            Alarm2.Text = "Alarm 34"
                            SetupGraph = ISetupGraph34
                            Tune = Itune34
                            FileName = "SettingsF4T34.XML"
                            DataLogSetup = IDataLogSetup34
                            Limit = ILimit34
                            Limit.Text = "Limit 34"
                            ViewData = IViewData34
                            Profile1 = IProfile1_34
                            SetupEdit = ISetupEdit34
                            F4SetupEdit = IF4SetupEdit34
                            SoftAlarms = ISoftAlarms34
                            ProfileEditor = IProfileEditor34
                            PMSetupEdit = IPMSetupEdit34
                            DataLogSettingsTemp = MainStartup.DataLogSettings34
                            Variables = IVariables34
                            ReportSettingsTemp = MainStartup.ReportSettings34
                            Database = IDatabase34
                            Database.Text = "Database Setup 34"
                        ' Every assignment in this case overwrites its argument without reading it
                        ' first, so the caller's values for these arguments have no effect on the
                        ' result. Only the four arguments this case leaves unassigned carry the
                        ' caller's values through, and only SetupInfoTemp's incoming value is ever
                        ' read, and only when no case matches.
                        Case 35
                            SetupInfoTemp = MainStartup.SetupInfo35
                            ComPort = MainStartup.AxMbaxp35
                            ControlMain = MainStartup.ControlMain35
                            ControlMain.Name = "ControlMain35"
                            Control = IControl35
                            Alarm1 = IAlarm1_35
                            Alarm1.Text = "Alarm 35"
                            Alarm2 = IAlarm2_35
                            Alarm2.Text = "Alarm 35"
                            SetupGraph = ISetupGraph35
                            Tune = Itune35
                            FileName = "SettingsF4T35.XML"
                            DataLogSetup = IDataLogSetup35
                            Limit = ILimit35
                            Limit.Text = "Limit 35"
                            ViewData = IViewData35
                            Profile1 = IProfile1_35
                            SetupEdit = ISetupEdit35
                            F4SetupEdit = IF4SetupEdit35
                            SoftAlarms = ISoftAlarms35
                            ProfileEditor = IProfileEditor35
                            PMSetupEdit = IPMSetupEdit35
                            DataLogSettingsTemp = MainStartup.DataLogSettings35
                            Variables = IVariables35
                            ReportSettingsTemp = MainStartup.ReportSettings35
                            Database = IDatabase35
                            Database.Text = "Database Setup 35"
                        ' Labels "36" and "Unit 3 Zone 6" cannot be told apart once the digits are
                        ' joined. Both select this case, because the parsing keeps no record of
                        ' where one number ends and the next begins.
                        Case 36
                            SetupInfoTemp = MainStartup.SetupInfo36
                            ComPort = MainStartup.AxMbaxp36
                            ControlMain = MainStartup.ControlMain36
                            ControlMain.Name = "ControlMain36"
                            Control = IControl36
                            Alarm1 = IAlarm1_36
                            Alarm1.Text = "Alarm 36"
                            Alarm2 = IAlarm2_36
                            Alarm2.Text = "Alarm 36"
                            SetupGraph = ISetupGraph36
                            Tune = Itune36
                            FileName = "SettingsF4T36.XML"
                            DataLogSetup = IDataLogSetup36
                            Limit = ILimit36
                            Limit.Text = "Limit 36"
                            ViewData = IViewData36
                            Profile1 = IProfile1_36
                            SetupEdit = ISetupEdit36
                            F4SetupEdit = IF4SetupEdit36
                            SoftAlarms = ISoftAlarms36
                            ProfileEditor = IProfileEditor36
                            PMSetupEdit = IPMSetupEdit36
                            DataLogSettingsTemp = MainStartup.DataLogSettings36
                            Variables = IVariables36
                            ReportSettingsTemp = MainStartup.ReportSettings36
                            Database = IDatabase36
                            Database.Text = "Database Setup 36"
                        ' Each call writes the fixed titles again. A title changed elsewhere on
                        ' unit 37's alarm, limit or database window is reset to "Alarm 37", "Limit
                        ' 37" or "Database Setup 37" the next time unit 37 is selected.
                        Case 37
                            SetupInfoTemp = MainStartup.SetupInfo37
                            ComPort = MainStartup.AxMbaxp37
                            ControlMain = MainStartup.ControlMain37
                            ControlMain.Name = "ControlMain37"
                            Control = IControl37
                            Alarm1 = IAlarm1_37
                            Alarm1.Text = "Alarm 37"
                            Alarm2 = IAlarm2_37
                            Alarm2.Text = "Alarm 37"
                            SetupGraph = ISetupGraph37
                            Tune = Itune37
                            FileName = "SettingsF4T37.XML"
                            DataLogSetup = IDataLogSetup37
                            Limit = ILimit37
                            Limit.Text = "Limit 37"
                            ViewData = IViewData37
                            Profile1 = IProfile1_37
                            SetupEdit = ISetupEdit37
                            F4SetupEdit = IF4SetupEdit37
                            SoftAlarms = ISoftAlarms37
                            ProfileEditor = IProfileEditor37
                            PMSetupEdit = IPMSetupEdit37
                            DataLogSettingsTemp = MainStartup.DataLogSettings37
                            Variables = IVariables37
                            ReportSettingsTemp = MainStartup.ReportSettings37
                            Database = IDatabase37
                            Database.Text = "Database Setup 37"
                        ' Within a case, order matters in two places: each title follows its
                        ' assignment, and SetupInfoTemp is set before the port step. Apart from
                        ' those, order only decides which arguments are already assigned when an
                        ' exception stops the case partway.
                        Case 38
                            SetupInfoTemp = MainStartup.SetupInfo38
                            ComPort = MainStartup.AxMbaxp38
                            ControlMain = MainStartup.ControlMain38
                            ControlMain.Name = "ControlMain38"
                            Control = IControl38
                            Alarm1 = IAlarm1_38
                            Alarm1.Text = "Alarm 38"
                            Alarm2 = IAlarm2_38
                            Alarm2.Text = "Alarm 38"
                            SetupGraph = ISetupGraph38
                            Tune = Itune38
                            FileName = "SettingsF4T38.XML"
                            DataLogSetup = IDataLogSetup38
                            Limit = ILimit38
                            Limit.Text = "Limit 38"
                            ViewData = IViewData38
                            Profile1 = IProfile1_38
                            SetupEdit = ISetupEdit38
                            F4SetupEdit = IF4SetupEdit38
                            SoftAlarms = ISoftAlarms38
                            ProfileEditor = IProfileEditor38
                            PMSetupEdit = IPMSetupEdit38
                            DataLogSettingsTemp = MainStartup.DataLogSettings38
                            Variables = IVariables38
                            ReportSettingsTemp = MainStartup.ReportSettings38
                            Database = IDatabase38
                            Database.Text = "Database Setup 38"
                        ' If MainStartup.AxMbaxp39 is Nothing, nothing throws here, because this
                        ' case reads no member of ComPort. The caller receives Nothing in ComPort
                        ' unless the port step replaces it with a link chosen by port number.
                        Case 39
                            SetupInfoTemp = MainStartup.SetupInfo39
                            ComPort = MainStartup.AxMbaxp39
                            ControlMain = MainStartup.ControlMain39
                            ControlMain.Name = "ControlMain39"
                            Control = IControl39
                            Alarm1 = IAlarm1_39
                            Alarm1.Text = "Alarm 39"
                            Alarm2 = IAlarm2_39
                            Alarm2.Text = "Alarm 39"
                            SetupGraph = ISetupGraph39
                            Tune = Itune39
                            FileName = "SettingsF4T39.XML"
                            DataLogSetup = IDataLogSetup39
                            Limit = ILimit39
                            Limit.Text = "Limit 39"
                            ViewData = IViewData39
                            Profile1 = IProfile1_39
                            SetupEdit = ISetupEdit39
                            F4SetupEdit = IF4SetupEdit39
                            SoftAlarms = ISoftAlarms39
                            ProfileEditor = IProfileEditor39
                            PMSetupEdit = IPMSetupEdit39
                            DataLogSettingsTemp = MainStartup.DataLogSettings39
                            Variables = IVariables39
                            ReportSettingsTemp = MainStartup.ReportSettings39
                            Database = IDatabase39
                            Database.Text = "Database Setup 39"
                        ' Only digits count, and a letter that looks like one does not. "40"
                        ' selects this case, but "4O" with a capital letter O reduces to "4" and
                        ' selects Case 4.
                        Case 40
                            SetupInfoTemp = MainStartup.SetupInfo40
                            ComPort = MainStartup.AxMbaxp40
                            ControlMain = MainStartup.ControlMain40
                            ControlMain.Name = "ControlMain40"
                            Control = IControl40
                            Alarm1 = IAlarm1_40
                            Alarm1.Text = "Alarm 40"
                            Alarm2 = IAlarm2_40
                            Alarm2.Text = "Alarm 40"
                            SetupGraph = ISetupGraph40
                            Tune = Itune40
                            FileName = "SettingsF4T40.XML"
                            DataLogSetup = IDataLogSetup40
                            Limit = ILimit40
                            Limit.Text = "Limit 40"
                            ViewData = IViewData40
                            Profile1 = IProfile1_40
                            SetupEdit = ISetupEdit40
                            F4SetupEdit = IF4SetupEdit40
                            SoftAlarms = ISoftAlarms40
                            ProfileEditor = IProfileEditor40
                            PMSetupEdit = IPMSetupEdit40
                            DataLogSettingsTemp = MainStartup.DataLogSettings40
                            Variables = IVariables40
                            ReportSettingsTemp = MainStartup.ReportSettings40
                            Database = IDatabase40
                            Database.Text = "Database Setup 40"
                        ' Thousands separators are dropped with the other symbols, so "4,1" reads
                        ' as 41 and reaches this case.
                        Case 41
                            SetupInfoTemp = MainStartup.SetupInfo41
                            ComPort = MainStartup.AxMbaxp41
                            ControlMain = MainStartup.ControlMain41
                            ControlMain.Name = "ControlMain41"
                            Control = IControl41
                            Alarm1 = IAlarm1_41
                            Alarm1.Text = "Alarm 41"
                            Alarm2 = IAlarm2_41
                            Alarm2.Text = "Alarm 41"
                            SetupGraph = ISetupGraph41
                            Tune = Itune41
                            FileName = "SettingsF4T41.XML"
                            DataLogSetup = IDataLogSetup41
                            Limit = ILimit41
                            Limit.Text = "Limit 41"
                            ViewData = IViewData41
                            Profile1 = IProfile1_41
                            SetupEdit = ISetupEdit41
                            F4SetupEdit = IF4SetupEdit41
                            SoftAlarms = ISoftAlarms41
                            ProfileEditor = IProfileEditor41
                            PMSetupEdit = IPMSetupEdit41
                            DataLogSettingsTemp = MainStartup.DataLogSettings41
                            Variables = IVariables41
                            ReportSettingsTemp = MainStartup.ReportSettings41
                            Database = IDatabase41
                            Database.Text = "Database Setup 41"
                        ' Suppose a caller selects 41 and then 42 with the same variables. The
                        ' second call replaces every argument Case 41 assigned, because the two
                        ' cases assign the same list. No argument keeps a unit 41 object unless an
                        ' exception stops this case partway.
                        Case 42
                            SetupInfoTemp = MainStartup.SetupInfo42
                            ComPort = MainStartup.AxMbaxp42
                            ControlMain = MainStartup.ControlMain42
                            ControlMain.Name = "ControlMain42"
                            Control = IControl42
                            Alarm1 = IAlarm1_42
                            Alarm1.Text = "Alarm 42"
                            Alarm2 = IAlarm2_42
                            Alarm2.Text = "Alarm 42"
                            SetupGraph = ISetupGraph42
                            Tune = Itune42
                            FileName = "SettingsF4T42.XML"
                            DataLogSetup = IDataLogSetup42
                            Limit = ILimit42
                            Limit.Text = "Limit 42"
                            ViewData = IViewData42
                            Profile1 = IProfile1_42
                            SetupEdit = ISetupEdit42
                            F4SetupEdit = IF4SetupEdit42
                            SoftAlarms = ISoftAlarms42
                            ProfileEditor = IProfileEditor42
                            PMSetupEdit = IPMSetupEdit42
                            DataLogSettingsTemp = MainStartup.DataLogSettings42
                            Variables = IVariables42
                            ReportSettingsTemp = MainStartup.ReportSettings42
                            Database = IDatabase42
                            Database.Text = "Database Setup 42"
                        ' With ComPortNumber 0 in SetupInfo43, the > 0 test fails and ComPort
                        ' stays MainStartup.AxMbaxp43, the per-unit default set at the start of
                        ' this case.
                        Case 43
                            SetupInfoTemp = MainStartup.SetupInfo43
                            ComPort = MainStartup.AxMbaxp43
                            ControlMain = MainStartup.ControlMain43
                            ControlMain.Name = "ControlMain43"
                            Control = IControl43
                            Alarm1 = IAlarm1_43
                            Alarm1.Text = "Alarm 43"
                            Alarm2 = IAlarm2_43
                            Alarm2.Text = "Alarm 43"
                            SetupGraph = ISetupGraph43
                            Tune = Itune43
                            FileName = "SettingsF4T43.XML"
                            DataLogSetup = IDataLogSetup43
                            Limit = ILimit43
                            Limit.Text = "Limit 43"
                            ViewData = IViewData43
                            Profile1 = IProfile1_43
                            SetupEdit = ISetupEdit43
                            F4SetupEdit = IF4SetupEdit43
                            SoftAlarms = ISoftAlarms43
                            ProfileEditor = IProfileEditor43
                            PMSetupEdit = IPMSetupEdit43
                            DataLogSettingsTemp = MainStartup.DataLogSettings43
                            Variables = IVariables43
                            ReportSettingsTemp = MainStartup.ReportSettings43
                            Database = IDatabase43
                            Database.Text = "Database Setup 43"
                        ' A label carrying more digits than the unit number can overflow before
                        ' any case runs. "Unit 44 Serial 123456789" joins to 44123456789, above
                        ' the Integer limit of 2147483647, so Integer.Parse throws and nothing is
                        ' assigned.
                        Case 44
                            SetupInfoTemp = MainStartup.SetupInfo44
                            ComPort = MainStartup.AxMbaxp44
                            ControlMain = MainStartup.ControlMain44
                            ControlMain.Name = "ControlMain44"
                            Control = IControl44
                            Alarm1 = IAlarm1_44
                            Alarm1.Text = "Alarm 44"
                            Alarm2 = IAlarm2_44
                            Alarm2.Text = "Alarm 44"
                            SetupGraph = ISetupGraph44
                            Tune = Itune44
                            FileName = "SettingsF4T44.XML"
                            DataLogSetup = IDataLogSetup44
                            Limit = ILimit44
                            Limit.Text = "Limit 44"
                            ViewData = IViewData44
                            Profile1 = IProfile1_44
                            SetupEdit = ISetupEdit44
                            F4SetupEdit = IF4SetupEdit44
                            SoftAlarms = ISoftAlarms44
                            ProfileEditor = IProfileEditor44
                            PMSetupEdit = IPMSetupEdit44
                            DataLogSettingsTemp = MainStartup.DataLogSettings44
                            Variables = IVariables44
                            ReportSettingsTemp = MainStartup.ReportSettings44
                            Database = IDatabase44
                            Database.Text = "Database Setup 44"
                        ' A settings file name fed back in as the label does not return its own
                        ' unit. "SettingsF4T5.XML" joins to 45 and selects this case, not Case 5,
                        ' because the 4 in F4T is kept.
                        Case 45
                            SetupInfoTemp = MainStartup.SetupInfo45
                            ComPort = MainStartup.AxMbaxp45
                            ControlMain = MainStartup.ControlMain45
                            ControlMain.Name = "ControlMain45"
                            Control = IControl45
                            Alarm1 = IAlarm1_45
                            Alarm1.Text = "Alarm 45"
                            Alarm2 = IAlarm2_45
                            Alarm2.Text = "Alarm 45"
                            SetupGraph = ISetupGraph45
                            Tune = Itune45
                            FileName = "SettingsF4T45.XML"
                            DataLogSetup = IDataLogSetup45
                            Limit = ILimit45
                            Limit.Text = "Limit 45"
                            ViewData = IViewData45
                            Profile1 = IProfile1_45
                            SetupEdit = ISetupEdit45
                            F4SetupEdit = IF4SetupEdit45
                            SoftAlarms = ISoftAlarms45
                            ProfileEditor = IProfileEditor45
                            PMSetupEdit = IPMSetupEdit45
                            DataLogSettingsTemp = MainStartup.DataLogSettings45
                            Variables = IVariables45
                            ReportSettingsTemp = MainStartup.ReportSettings45
                            Database = IDatabase45
                            Database.Text = "Database Setup 45"
                        ' The three setup editors, SetupEdit, F4SetupEdit and PMSetupEdit, are all
                        ' handed back for unit 46, whichever of them the caller goes on to use.
                        ' None of them is retitled.
                        Case 46
                            SetupInfoTemp = MainStartup.SetupInfo46
                            ComPort = MainStartup.AxMbaxp46
                            ControlMain = MainStartup.ControlMain46
                            ControlMain.Name = "ControlMain46"
                            Control = IControl46
                            Alarm1 = IAlarm1_46
                            Alarm1.Text = "Alarm 46"
                            Alarm2 = IAlarm2_46
                            Alarm2.Text = "Alarm 46"
                            SetupGraph = ISetupGraph46
                            Tune = Itune46
                            FileName = "SettingsF4T46.XML"
                            DataLogSetup = IDataLogSetup46
                            Limit = ILimit46
                            Limit.Text = "Limit 46"
                            ViewData = IViewData46
                            Profile1 = IProfile1_46
                            SetupEdit = ISetupEdit46
                            F4SetupEdit = IF4SetupEdit46
                            SoftAlarms = ISoftAlarms46
                            ProfileEditor = IProfileEditor46
                            PMSetupEdit = IPMSetupEdit46
                            DataLogSettingsTemp = MainStartup.DataLogSettings46
                            Variables = IVariables46
                            ReportSettingsTemp = MainStartup.ReportSettings46
                            Database = IDatabase46
                            Database.Text = "Database Setup 46"
                        ' Trailing letters are dropped as well. "Unit 47", "4 7" and "47b" all
                        ' reach this case.
                        Case 47
                            SetupInfoTemp = MainStartup.SetupInfo47
                            ComPort = MainStartup.AxMbaxp47
                            ControlMain = MainStartup.ControlMain47
                            ControlMain.Name = "ControlMain47"
                            Control = IControl47
                            Alarm1 = IAlarm1_47
                            Alarm1.Text = "Alarm 47"
                            Alarm2 = IAlarm2_47
                            Alarm2.Text = "Alarm 47"
                            SetupGraph = ISetupGraph47
                            Tune = Itune47
                            FileName = "SettingsF4T47.XML"
                            DataLogSetup = IDataLogSetup47
                            Limit = ILimit47
                            Limit.Text = "Limit 47"
                            ViewData = IViewData47
                            Profile1 = IProfile1_47
                            SetupEdit = ISetupEdit47
                            F4SetupEdit = IF4SetupEdit47
                            SoftAlarms = ISoftAlarms47
                            ProfileEditor = IProfileEditor47
                            PMSetupEdit = IPMSetupEdit47
                            DataLogSettingsTemp = MainStartup.DataLogSettings47
                            Variables = IVariables47
                            ReportSettingsTemp = MainStartup.ReportSettings47
                            Database = IDatabase47
                            Database.Text = "Database Setup 47"
                        ' If IAlarm2_48 is Nothing, the second title line throws. Unit 48's setup,
                        ' link, main control, control and first alarm window are already assigned,
                        ' and Alarm2 holds Nothing. SetupGraph and every argument after it keep
                        ' the caller's values.
                        Case 48
                            SetupInfoTemp = MainStartup.SetupInfo48
                            ComPort = MainStartup.AxMbaxp48
                            ControlMain = MainStartup.ControlMain48
                            ControlMain.Name = "ControlMain48"
                            Control = IControl48
                            Alarm1 = IAlarm1_48
                            Alarm1.Text = "Alarm 48"
                            Alarm2 = IAlarm2_48
                            Alarm2.Text = "Alarm 48"
                            SetupGraph = ISetupGraph48
                            Tune = Itune48
                            FileName = "SettingsF4T48.XML"
                            DataLogSetup = IDataLogSetup48
                            Limit = ILimit48
                            Limit.Text = "Limit 48"
                            ViewData = IViewData48
                            Profile1 = IProfile1_48
                            SetupEdit = ISetupEdit48
                            F4SetupEdit = IF4SetupEdit48
                            SoftAlarms = ISoftAlarms48
                            ProfileEditor = IProfileEditor48
                            PMSetupEdit = IPMSetupEdit48
                            DataLogSettingsTemp = MainStartup.DataLogSettings48
                            Variables = IVariables48
                            ReportSettingsTemp = MainStartup.ReportSettings48
                            Database = IDatabase48
                            Database.Text = "Database Setup 48"
                        ' Full trace for "Unit 49" whose setup has ComPortNumber 3. Setup is 49,
                        ' and this case assigns 22 arguments, ending with the "Database Setup 49"
                        ' title. The port step then sets ComPort to AxMbaxp3. The method returns
                        ' with FormText, Analog, PidSets and Tolerance as the caller passed them.
                        Case 49
                            SetupInfoTemp = MainStartup.SetupInfo49
                            ComPort = MainStartup.AxMbaxp49
                            ControlMain = MainStartup.ControlMain49
                            ControlMain.Name = "ControlMain49"
                            Control = IControl49
                            Alarm1 = IAlarm1_49
                            Alarm1.Text = "Alarm 49"
                            Alarm2 = IAlarm2_49
                            Alarm2.Text = "Alarm 49"
                            SetupGraph = ISetupGraph49
                            Tune = Itune49
                            FileName = "SettingsF4T49.XML"
                            DataLogSetup = IDataLogSetup49
                            Limit = ILimit49
                            Limit.Text = "Limit 49"
                            ViewData = IViewData49
                            Profile1 = IProfile1_49
                            SetupEdit = ISetupEdit49
                            F4SetupEdit = IF4SetupEdit49
                            SoftAlarms = ISoftAlarms49
                            ProfileEditor = IProfileEditor49
                            PMSetupEdit = IPMSetupEdit49
                            DataLogSettingsTemp = MainStartup.DataLogSettings49
                            Variables = IVariables49
                            ReportSettingsTemp = MainStartup.ReportSettings49
                            Database = IDatabase49
                            Database.Text = "Database Setup 49"
                        ' Case 50 is the highest unit. "Unit 5 Loop 1" joins to 51 and falls past
                        ' it, so a label meant for unit 5 must not carry a second number for Case
                        ' 5 to run.
                        Case 50
                            SetupInfoTemp = MainStartup.SetupInfo50
                            ComPort = MainStartup.AxMbaxp50
                            ControlMain = MainStartup.ControlMain50
                            ControlMain.Name = "ControlMain50"
                            Control = IControl50
                            Alarm1 = IAlarm1_50
                            Alarm1.Text = "Alarm 50"
                            Alarm2 = IAlarm2_50
                            Alarm2.Text = "Alarm 50"
                            SetupGraph = ISetupGraph50
                            Tune = Itune50
                            FileName = "SettingsF4T50.XML"
                            DataLogSetup = IDataLogSetup50
                            Limit = ILimit50
                            Limit.Text = "Limit 50"
                            ViewData = IViewData50
                            Profile1 = IProfile1_50
                            SetupEdit = ISetupEdit50
                            F4SetupEdit = IF4SetupEdit50
                            SoftAlarms = ISoftAlarms50
                            ProfileEditor = IProfileEditor50
                            PMSetupEdit = IPMSetupEdit50
                            DataLogSettingsTemp = MainStartup.DataLogSettings50
                            Variables = IVariables50
                            ReportSettingsTemp = MainStartup.ReportSettings50
                            Database = IDatabase50
                            Database.Text = "Database Setup 50"
                    End Select

                    ' The port number stored in the unit's setup decides which link object is
                    ' finally used, so several units can share one link. For example, unit 7 with
                    ' ComPortNumber 3 ends with ComPort = MainStartup.AxMbaxp3, not AxMbaxp7. This
                    ' step must stay after the Select above, because it reads the SetupInfoTemp
                    ' that the Select just assigned. When no case matched, it reads the
                    ' SetupInfoTemp the caller passed in instead. Zero or a negative number keeps
                    ' the per-unit link chosen above. If SetupInfoTemp is Nothing, reading the
                    ' property throws, the Catch ends the method, and ComPort keeps its last
                    ' assigned value.
                    If SetupInfoTemp.ComPortNumber > 0 Then
                        ' Only port numbers 1 to 50 have a link object. A larger number matches no
                        ' case and leaves ComPort as the Select above set it.
                        Select Case SetupInfoTemp.ComPortNumber
                            Case 1
                                ' The number maps straight to the link with the same number: port
                                ' 1 to AxMbaxp1, port 50 to AxMbaxp50.
                                ComPort = MainStartup.AxMbaxp1
                            ' Port 2 yields MainStartup.AxMbaxp2 whichever unit from 1 to 50 was
                            ' selected above. This step looks only at the number in SetupInfoTemp.
                            Case 2
                                ComPort = MainStartup.AxMbaxp2
                            Case 3
                                ComPort = MainStartup.AxMbaxp3
                            Case 4
                                ComPort = MainStartup.AxMbaxp4
                            Case 5
                                ComPort = MainStartup.AxMbaxp5
                            Case 6
                                ComPort = MainStartup.AxMbaxp6
                            Case 7
                                ComPort = MainStartup.AxMbaxp7
                            Case 8
                                ComPort = MainStartup.AxMbaxp8
                            Case 9
                                ComPort = MainStartup.AxMbaxp9
                            Case 10
                                ComPort = MainStartup.AxMbaxp10
                            Case 11
                                ComPort = MainStartup.AxMbaxp11
                            Case 12
                                ComPort = MainStartup.AxMbaxp12
                            Case 13
                                ComPort = MainStartup.AxMbaxp13
                            Case 14
                                ComPort = MainStartup.AxMbaxp14
                            Case 15
                                ComPort = MainStartup.AxMbaxp15
                            Case 16
                                ComPort = MainStartup.AxMbaxp16
                            Case 17
                                ComPort = MainStartup.AxMbaxp17
                            Case 18
                                ComPort = MainStartup.AxMbaxp18
                            Case 19
                                ComPort = MainStartup.AxMbaxp19
                            Case 20
                                ComPort = MainStartup.AxMbaxp20
                            ' Ports 21 to 50 map to links of the same number, just as ports 1 to
                            ' 20 do. This step treats every unit alike, even though units above 20
                            ' assign fewer arguments in the Select above.
                            Case 21
                                ComPort = MainStartup.AxMbaxp21
                            Case 22
                                ComPort = MainStartup.AxMbaxp22
                            Case 23
                                ComPort = MainStartup.AxMbaxp23
                            Case 24
                                ComPort = MainStartup.AxMbaxp24
                            Case 25
                                ComPort = MainStartup.AxMbaxp25
                            Case 26
                                ComPort = MainStartup.AxMbaxp26
                            Case 27
                                ComPort = MainStartup.AxMbaxp27
                            Case 28
                                ComPort = MainStartup.AxMbaxp28
                            Case 29
                                ComPort = MainStartup.AxMbaxp29
                            Case 30
                                ComPort = MainStartup.AxMbaxp30
                            Case 31
                                ComPort = MainStartup.AxMbaxp31
                            Case 32
                                ComPort = MainStartup.AxMbaxp32
                            Case 33
                                ComPort = MainStartup.AxMbaxp33
                            Case 34
                                ComPort = MainStartup.AxMbaxp34
                            Case 35
                                ComPort = MainStartup.AxMbaxp35
                            Case 36
                                ComPort = MainStartup.AxMbaxp36
                            Case 37
                                ComPort = MainStartup.AxMbaxp37
                            Case 38
                                ComPort = MainStartup.AxMbaxp38
                            Case 39
                                ComPort = MainStartup.AxMbaxp39
                            Case 40
                                ComPort = MainStartup.AxMbaxp40
                            Case 41
                                ComPort = MainStartup.AxMbaxp41
                            Case 42
                                ComPort = MainStartup.AxMbaxp42
                            Case 43
                                ComPort = MainStartup.AxMbaxp43
                            Case 44
                                ComPort = MainStartup.AxMbaxp44
                            Case 45
                                ComPort = MainStartup.AxMbaxp45
                            Case 46
                                ComPort = MainStartup.AxMbaxp46
                            Case 47
                                ComPort = MainStartup.AxMbaxp47
                            Case 48
                                ComPort = MainStartup.AxMbaxp48
                            Case 49
                                ComPort = MainStartup.AxMbaxp49
                            ' With ComPortNumber 50, this last case assigns AxMbaxp50. Besides
                            ' Case 50 of the unit Select, it is the only place that hands that
                            ' link back.
                            Case 50
                                ComPort = MainStartup.AxMbaxp50
                        End Select
                    End If
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

End Class
