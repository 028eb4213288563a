''' <summary>
''' Plain settings holder: one private field per setting behind a pass-through property, with no
''' validation, events or persistence of its own. Most properties are declared without As, so they
''' are Object and convert on set into the field's declared type. The field type, not the property,
''' decides the range and which input is rejected. With no constructor, every Boolean starts False
''' and every number 0. Every String and Object field starts as Nothing. The product and
''' profile-name arrays start allocated, with every entry Nothing.
''' </summary>
Public Class MenuMgr
    ''' <summary>
    ''' Operator button flags. Each has a Tech and a Sup counterpart, and all default to False until
    ''' set.
    ''' </summary>
    Private cOpF4TBtn As Boolean
    ''' <summary>
    ''' cOpF4Btn differs from cOpF4TBtn above by a single letter, and each has its own property,
    ''' OpF4Btn and OpF4TBtn. Setting one leaves the other at its previous value, so code that
    ''' grants both has to set both.
    ''' </summary>
    Private cOpF4Btn As Boolean
    ''' <summary>
    ''' cOpPMBtn is read and written only through OpPMBtn in this class. Its Tech and Sup
    ''' counterparts, cTechPMBtn and cSupPMBtn, start False with it but change on their own.
    ''' </summary>
    Private cOpPMBtn As Boolean
    Private cOpEmailBtn As Boolean
    ''' <summary>
    ''' cOpCellBtn is a per-role button flag, while cCellNode further down is a single tree-node
    ''' flag. The two are set through different properties, and neither one changes the other.
    ''' </summary>
    Private cOpCellBtn As Boolean
    Private cOpTrendBtn As Boolean
    Private cOpAlarmBtn As Boolean
    Private cOpControlBtn As Boolean
    ''' <summary>
    ''' cOpProfileBtn is one of several profile-related operator flags. cOpViewProfileBtn,
    ''' cOpEditProfileBtn and cOpOfflineProfileBtn are declared much later as separate Booleans, so
    ''' setting this one grants none of them.
    ''' </summary>
    Private cOpProfileBtn As Boolean
    Private cOpGraphBtn As Boolean
    Private cOpTolBtn As Boolean
    Private cOpTuneBtn As Boolean
    Private cOpRemoteControlBtn As Boolean
    ''' <summary>
    ''' cOpDataBtn and cOpDatabaseBtn on the next line are two different fields whose names share a
    ''' prefix. OpDataBtn and OpDatabaseBtn each reach only their own field.
    ''' </summary>
    Private cOpDataBtn As Boolean
    Private cOpDatabaseBtn As Boolean
    Private cOpSecureBtn As Boolean
    ''' <summary>
    ''' In this operator list cOpEditF4TBtn comes before the RMS flags, while in the technician list
    ''' cTechEditF4TBtn is followed by cTechScannerBtn. Declaration order has no effect on
    ''' behaviour, so the roles are matched by name only.
    ''' </summary>
    Private cOpEditF4TBtn As Boolean
    Private cOpRemoveRMSBtn As Boolean
    Private cOpAddRMSBtn As Boolean
    Private cOpEditRMSBtn As Boolean
    Private cOpMonitorValuesBtn As Boolean
    ''' <summary>
    ''' Scanner here follows MonitorValues, but in the Tech and Sup lists it follows EditF4T. Any
    ''' code that walks these flags in written order would see a different order per role, so
    ''' pairing has to use the names.
    ''' </summary>
    Private cOpScannerBtn As Boolean
    Private cOpRemoveF4TBtn As Boolean
    ''' <summary>
    ''' Alarm14 and Alarm58 are two separate Booleans. The digits are part of the names only, and
    ''' nothing in this class splits them into a range or loops over them.
    ''' </summary>
    Private cOpAlarm14Btn As Boolean
    Private cOpAlarm58Btn As Boolean
    Private cOpLimitBtn As Boolean
    Private cOpSoftAlarmsBtn As Boolean
    ''' <summary>
    ''' cOpBatchInfoBtn is distinct from the batch input, map and setup flags a few lines down. The
    ''' properties for those three sit in the analog-buttons section near the end, not beside
    ''' OpBatchInfoBtn.
    ''' </summary>
    Private cOpBatchInfoBtn As Boolean
    Private cOpDataEncryptBtn As Boolean
    Private cOpDataViewBtn As Boolean
    Private cOpDataLogBtn As Boolean
    Private cOpWebBtn As Boolean
    Private cOpQualityBtn As Boolean
    Private cOpRemotePCBtn As Boolean
    Private cOpInitConfigBtn As Boolean
    ''' <summary>
    ''' The property for cOpOpenLoopBtn, OpOpenLoopBtn, is declared near the end of the class with
    ''' its Tech and Sup partners rather than with the other operator properties.
    ''' </summary>
    Private cOpOpenLoopBtn As Boolean
    Private cOpBatchInputBtn As Boolean
    Private cOpBatchMapBtn As Boolean
    Private cOpBatchSetupBtn As Boolean
    Private cOpDiagBtn As Boolean
    Private cOpFastBtn As Boolean
    ''' <summary>
    ''' The three operator soak flags are reached through OpSoakAddBtn, OpSoakSetBtn and OpSoakBtn.
    ''' These are declared at the end of the class beside the matching Tech and Sup properties.
    ''' </summary>
    Private cOpSoakAddBtn As Boolean
    Private cOpSoakSetBtn As Boolean
    Private cOpSoakBtn As Boolean

    ''' <summary>
    ''' cOpAnalogBtn is set apart by a blank line but is still a Boolean like the flags above,
    ''' reached through OpAnalogBtn in the analog-buttons section. Unlike cOpSettingsBtn just below,
    ''' it has an As clause, so it reads False and not Nothing before first set.
    ''' </summary>
    Private cOpAnalogBtn As Boolean
    ''' <summary>
    ''' cOpSettingsBtn has no As clause, so it is an Object field, unlike the Boolean flags around
    ''' it. It reads as Nothing until first set, not False. It keeps whatever type is assigned:
    ''' setting the string "False" stores that string, not a Boolean.
    ''' </summary>
    Private cOpSettingsBtn

    ''tech access
    Private cTechF4TBtn As Boolean
    ''' <summary>
    ''' Technician flags mirror the operator list, but the declaration order differs. Each pairs
    ''' with its operator flag by name, not by position.
    ''' </summary>
    Private cTechF4Btn As Boolean
    ''' <summary>
    ''' cTechPMBtn is reached through TechPMBtn, which is declared among the first properties, ahead
    ''' of OpF4Btn and OpPMBtn. Declaration order of the properties does not match the field order.
    ''' </summary>
    Private cTechPMBtn As Boolean
    Private cTechEmailBtn As Boolean
    Private cTechCellBtn As Boolean
    Private cTechTrendBtn As Boolean
    Private cTechAlarmBtn As Boolean
    Private cTechControlBtn As Boolean
    Private cTechProfileBtn As Boolean
    Private cTechGraphBtn As Boolean
    Private cTechTolBtn As Boolean
    Private cTechTuneBtn As Boolean
    Private cTechRemoteControlBtn As Boolean
    Private cTechDataBtn As Boolean
    Private cTechDatabaseBtn As Boolean
    Private cTechSecureBtn As Boolean
    Private cTechEditF4TBtn As Boolean
    ''' <summary>
    ''' Scanner comes right after EditF4T in the technician list, whereas the operator list places
    ''' it after MonitorValues. Both fields are Boolean, each with its own property.
    ''' </summary>
    Private cTechScannerBtn As Boolean
    Private cTechRemoveF4TBtn As Boolean
    Private cTechRemoveRMSBtn As Boolean
    Private cTechAddRMSBtn As Boolean
    Private cTechEditRMSBtn As Boolean
    Private cTechMonitorValuesBtn As Boolean
    Private cTechAlarm14Btn As Boolean
    Private cTechAlarm58Btn As Boolean
    Private cTechLimitBtn As Boolean
    ''' <summary>
    ''' cTechSoftAlarmsBtn is reached through TechSoftAlarmsBtn, which is declared well away from
    ''' OpSoftAlarmsBtn. The two are independent despite the shared suffix.
    ''' </summary>
    Private cTechSoftAlarmsBtn As Boolean
    Private cTechBatchInfoBtn As Boolean
    Private cTechDataEncryptBtn As Boolean
    Private cTechDataViewBtn As Boolean
    Private cTechDataLogBtn As Boolean
    Private cTechWebBtn As Boolean
    Private cTechQualityBtn As Boolean
    Private cTechRemotePCBtn As Boolean
    Private cTechInitConfigBtn As Boolean
    Private cTechOpenLoopBtn As Boolean
    ''' <summary>
    ''' In the technician list cTechAnalogBtn sits between OpenLoop and BatchInput, while the
    ''' operator list puts its analog flag last. Its property, TechAnalogBtn, is in the
    ''' analog-buttons section.
    ''' </summary>
    Private cTechAnalogBtn As Boolean
    Private cTechBatchInputBtn As Boolean
    Private cTechBatchMapBtn As Boolean
    Private cTechBatchSetupBtn As Boolean
    Private cTechDiagBtn As Boolean
    ''' <summary>
    ''' cTechFastBtn is followed by the Object field cTechSettingsBtn, so code that reads both
    ''' before any set sees False here and Nothing there.
    ''' </summary>
    Private cTechFastBtn As Boolean
    ''' <summary>
    ''' cTechSettingsBtn is Object like cOpSettingsBtn: Nothing until set, and no conversion to
    ''' Boolean on assignment.
    ''' </summary>
    Private cTechSettingsBtn

    ''' <summary>
    ''' The technician soak flags come after the Object settings field but are ordinary Booleans
    ''' that start at False.
    ''' </summary>
    Private cTechSoakAddBtn As Boolean
    Private cTechSoakSetBtn As Boolean
    Private cTechSoakBtn As Boolean
    ''supervisor
    Private cSupF4TBtn As Boolean
    ''' <summary>
    ''' Supervisor flags, paired with the operator and technician flags by name.
    ''' </summary>
    Private cSupF4Btn As Boolean
    ''' <summary>
    ''' cSupPMBtn and the other supervisor flags are reached only through the Sup properties. No
    ''' property here copies a value from the operator or technician list into the supervisor list.
    ''' </summary>
    Private cSupPMBtn As Boolean
    Private cSupEmailBtn As Boolean
    Private cSupCellBtn As Boolean
    Private cSupTrendBtn As Boolean
    Private cSupAlarmBtn As Boolean
    Private cSupControlBtn As Boolean
    Private cSupProfileBtn As Boolean
    Private cSupGraphBtn As Boolean
    Private cSupTolBtn As Boolean
    Private cSupTuneBtn As Boolean
    Private cSupRemoteControlBtn As Boolean
    Private cSupDataBtn As Boolean
    Private cSupDatabaseBtn As Boolean
    Private cSupSecureBtn As Boolean
    Private cSupEditF4TBtn As Boolean
    ''' <summary>
    ''' Like the technician list, the supervisor list places Scanner after EditF4T and not after
    ''' MonitorValues.
    ''' </summary>
    Private cSupScannerBtn As Boolean
    Private cSupRemoveF4TBtn As Boolean
    Private cSupRemoveRMSBtn As Boolean
    Private cSupAddRMSBtn As Boolean
    Private cSupEditRMSBtn As Boolean
    Private cSupMonitorValuesBtn As Boolean
    Private cSupAlarm14Btn As Boolean
    Private cSupAlarm58Btn As Boolean
    Private cSupLimitBtn As Boolean
    Private cSupSoftAlarmsBtn As Boolean
    Private cSupBatchInfoBtn As Boolean
    Private cSupDataEncryptBtn As Boolean
    Private cSupDataViewBtn As Boolean
    Private cSupDataLogBtn As Boolean
    Private cSupWebBtn As Boolean
    Private cSupQualityBtn As Boolean
    Private cSupRemotePCBtn As Boolean
    Private cSupInitConfigBtn As Boolean
    Private cSupOpenLoopBtn As Boolean
    ''' <summary>
    ''' cSupAnalogBtn sits between OpenLoop and BatchInput, following the technician order rather
    ''' than the operator order.
    ''' </summary>
    Private cSupAnalogBtn As Boolean
    Private cSupBatchInputBtn As Boolean
    Private cSupBatchMapBtn As Boolean
    Private cSupBatchSetupBtn As Boolean
    Private cSupDiagBtn As Boolean
    Private cSupFastBtn As Boolean
    ''' <summary>
    ''' cSupSettingsBtn is Object like the other two settings-button fields, so a caller can store
    ''' any type here and reads back exactly what it stored.
    ''' </summary>
    Private cSupSettingsBtn
    ''' <summary>
    ''' The supervisor soak flags complete the Op, Tech and Sup soak triples. SupSoakAddBtn,
    ''' SupSoakSetBtn and SupSoakBtn reach them, each on its own.
    ''' </summary>
    Private cSupSoakAddBtn As Boolean
    Private cSupSoakSetBtn As Boolean
    Private cSupSoakBtn As Boolean
    ''Settings Tree menu
    Private cSettingsNode As Boolean
    ''' <summary>
    ''' Every node flag defaults to False until set.
    ''' </summary>
    Private cNewF4TNode As Boolean
    ''' <summary>
    ''' The Comms, Sensor, Var, Alerts and Menu node flags repeat three times, with suffixes 1, 2
    ''' and 3. Each is a separate Boolean with its own property, and nothing here uses the digit as
    ''' an index or keeps the three sets in step.
    ''' </summary>
    Private cComms1Node As Boolean
    Private cSensor1Node As Boolean
    Private cVar1Node As Boolean
    Private cAlerts1Node As Boolean
    Private cMenu1Node As Boolean
    ''' <summary>
    ''' cNewF4Node differs from cNewF4TNode by one letter. NewF4Node and NewF4TNode reach them
    ''' separately.
    ''' </summary>
    Private cNewF4Node As Boolean
    Private cNewPMNode As Boolean
    ''' <summary>
    ''' The three RMS node flags are held once for all roles, while the RMS buttons have a flag per
    ''' role. Their properties are declared in Remove, Edit, Add order, the reverse of the field
    ''' order.
    ''' </summary>
    Private cAddRMSNode As Boolean
    Private cEditRMSNode As Boolean
    Private cRemoveRMSNode As Boolean
    ''' <summary>
    ''' This opens the second set of the five repeating node flags. Setting Comms2Node leaves
    ''' Comms1Node and Comms3Node untouched.
    ''' </summary>
    Private cComms2Node As Boolean
    Private cSensor2Node As Boolean
    Private cVar2Node As Boolean
    Private cAlerts2Node As Boolean
    Private cMenu2Node As Boolean
    ''' <summary>
    ''' cEditF4Node comes just before the third set, in the way cNewF4Node comes before the second
    ''' and cNewF4TNode before the first. Only the names connect them.
    ''' </summary>
    Private cEditF4Node As Boolean
    Private cComms3Node As Boolean
    Private cSensor3Node As Boolean
    Private cVar3Node As Boolean
    Private cAlerts3Node As Boolean
    Private cMenu3Node As Boolean
    Private cEmailNode As Boolean
    Private cCellNode As Boolean
    ''' <summary>
    ''' cRemoveF4Node is a single node flag, while the remove buttons exist per role as
    ''' cOpRemoveF4TBtn, cTechRemoveF4TBtn and cSupRemoveF4TBtn. The node name has no T.
    ''' </summary>
    Private cRemoveF4Node As Boolean
    Private cHistNode As Boolean
    Private cSecurityNode As Boolean
    ''' <summary>
    ''' The property for cOfflineProfileNode is declared with the offline profile buttons near the
    ''' end, not with the other node properties.
    ''' </summary>
    Private cOfflineProfileNode As Boolean
    Private cUsersNode As Boolean
    ''' <summary>
    ''' cPassNode and the cPassword fields are unrelated in this class. Setting the node flag has no
    ''' effect on any password slot.
    ''' </summary>
    Private cPassNode As Boolean
    Private cScanNode As Boolean
    Private cWebNode As Boolean
    Private cQualityNode As Boolean
    Private cRemotePCNode As Boolean
    ''' <summary>
    ''' The Group, SetGroup and ScanGroup node properties are declared just after ProfileNameArray,
    ''' far from the other node properties.
    ''' </summary>
    Private cGroupNode As Boolean
    Private cSetGroupNode As Boolean
    Private cScanGroupNode As Boolean
    Private cMonitorValuesNode As Boolean
    Private cInitConfigNode As Boolean
    ''' <summary>
    ''' Ten independent password slots, each Nothing until assigned. The setter stores whatever text
    ''' it is given, with no length or content check.
    ''' </summary>
    Private cPassword1, cPassword2, cPassword3, cPassword4, cPassword5 As String
    ''' <summary>
    ''' Password slots 6 to 10 are String like slots 1 to 5. A value of another type is converted to
    ''' text on the way in, so setting Password6 to 1234 stores "1234".
    ''' </summary>
    Private cPassword6, cPassword7, cPassword8, cPassword9, cPassword10 As String
    ''' <summary>
    ''' Each monitor address is a Short, range -32768 to 32767. A fractional value is rounded half
    ''' to even on the way in: 2.5 stores 2 and 3.5 stores 4. A value outside the range throws
    ''' OverflowException.
    ''' </summary>
    Private cMonitorAddr1, cMonitorAddr2, cMonitorAddr3, cMonitorAddr4, cMonitorAddr5 As Short
    ''' <summary>
    ''' Addresses 6 to 10 are also Short. Assigning Nothing through the untyped setter stores 0, the
    ''' same as the default, so a cleared address and one never set read the same.
    ''' </summary>
    Private cMonitorAddr6, cMonitorAddr7, cMonitorAddr8, cMonitorAddr9, cMonitorAddr10 As Short
    ''' <summary>
    ''' Addresses 11 to 16 bring the count to sixteen. That matches the sixteen max and min range
    ''' slots but not the twenty-four names.
    ''' </summary>
    Private cMonitorAddr11, cMonitorAddr12, cMonitorAddr13, cMonitorAddr14, cMonitorAddr15, cMonitorAddr16 As Short
    ''' <summary>
    ''' cMonitorNetworkAddr and cMonitorNetworkAddr2 are Short, while cPLCNetworkAddr is an Integer.
    ''' The same number can therefore fit one and overflow the other: 40000 fits the PLC address but
    ''' throws OverflowException here.
    ''' </summary>
    Private cMonitorNetworkAddr As Short
    ''' <summary>
    ''' cMonitorNetworkAddr2 is a second Short, independent of the first, so setting one leaves the
    ''' other unchanged.
    ''' </summary>
    Private cMonitorNetworkAddr2 As Short
    ''' <summary>
    ''' cMonitorDevice, cMonitorChan and cMonitorComPort are Short, so each is limited to -32768 to
    ''' 32767.
    ''' </summary>
    Private cMonitorDevice As Short
    ''' <summary>
    ''' cMonitorChan is one Short for the whole class. There is one channel value here, not one per
    ''' monitor slot.
    ''' </summary>
    Private cMonitorChan As Short
    ''' <summary>
    ''' cMonitorComPort holds a number only, so code that builds a port name from it has to add any
    ''' text prefix itself. Its default of 0 cannot be told apart from an explicit 0.
    ''' </summary>
    Private cMonitorComPort As Short
    ''' <summary>
    ''' cMonitorBaudrate is Short, so it holds at most 32767. 9600 and 19200 fit, but 38400, 57600
    ''' and 115200 do not.
    ''' </summary>
    Private cMonitorBaudrate As Short
    ''' <summary>
    ''' Tab name and IP address are free text. Nothing checks the address format, and both are
    ''' Nothing until set.
    ''' </summary>
    Private cMonitorTabName As String
    ''' <summary>
    ''' cMonitorIPAddress is independent of cPLCIPAddr. Each has its own property, and neither is
    ''' compared with the other.
    ''' </summary>
    Private cMonitorIPAddress As String
    ''' <summary>
    ''' cInputScale is a Short, so it is limited to -32768 to 32767, and a fractional value is
    ''' rounded half to even.
    ''' </summary>
    Private cInputScale As Short
    ''' <summary>
    ''' Twenty-four monitor names against sixteen addresses and ranges, so names 17 to 24 have no
    ''' matching address or range here.
    ''' </summary>
    Private cMonitorName1, cMonitorName2, cMonitorName3, cMonitorName4, cMonitorName5, cMonitorName6 As String
    ''' <summary>
    ''' Names 7 to 12 continue the one-field-per-slot pattern. There is no array here, so a loop
    ''' over slots has to name each property.
    ''' </summary>
    Private cMonitorName7, cMonitorName8, cMonitorName9, cMonitorName10, cMonitorName11, cMonitorName12 As String
    ''' <summary>
    ''' Names 13 to 16 close the range that also has addresses and ranges.
    ''' </summary>
    Private cMonitorName13, cMonitorName14, cMonitorName15, cMonitorName16 As String
    ''' <summary>
    ''' Names 17 to 24 have units, enable flags and colours, but this class holds no address or
    ''' range for them.
    ''' </summary>
    Private cMonitorName17, cMonitorName18, cMonitorName19, cMonitorName20, cMonitorName21, cMonitorName22, cMonitorName23, cMonitorName24 As String
    ''' <summary>
    ''' Twenty-four unit strings, one per monitor name slot, each Nothing until set.
    ''' </summary>
    Private cD4TUnit1, cD4TUnit2, cD4TUnit3, cD4TUnit4, cD4TUnit5, cD4TUnit6 As String
    ''' <summary>
    ''' Units 7 to 12 are String, Nothing until set, and independent of the names with the same
    ''' number.
    ''' </summary>
    Private cD4TUnit7, cD4TUnit8, cD4TUnit9, cD4TUnit10, cD4TUnit11, cD4TUnit12 As String
    ''' <summary>
    ''' Units 13 to 16 are the last unit slots with a matching address and range.
    ''' </summary>
    Private cD4TUnit13, cD4TUnit14, cD4TUnit15, cD4TUnit16 As String
    ''' <summary>
    ''' Units 17 to 24 line up by number with names 17 to 24 and colours 17 to 24.
    ''' </summary>
    Private cD4TUnit17, cD4TUnit18, cD4TUnit19, cD4TUnit20, cD4TUnit21, cD4TUnit22, cD4TUnit23, cD4TUnit24 As String
    ''' <summary>
    ''' Twenty-four enable flags, all False until set. Only the first sixteen line up with an
    ''' address and a range.
    ''' </summary>
    Private cD4TEnable1, cD4TEnable2, cD4TEnable3, cD4TEnable4, cD4TEnable5, cD4TEnable6 As Boolean
    ''' <summary>
    ''' Enable flags 7 to 12 are Booleans. A numeric value passed in is tested against zero, so 0
    ''' stores False and any other number stores True.
    ''' </summary>
    Private cD4TEnable7, cD4TEnable8, cD4TEnable9, cD4TEnable10, cD4TEnable11, cD4TEnable12 As Boolean
    ''' <summary>
    ''' Enable flags 13 to 16 are the last with an address and a range.
    ''' </summary>
    Private cD4TEnable13, cD4TEnable14, cD4TEnable15, cD4TEnable16 As Boolean
    ''' <summary>
    ''' Enable flags 17 to 24 can be set True even though no address exists for those slots here.
    ''' </summary>
    Private cD4TEnable17, cD4TEnable18, cD4TEnable19, cD4TEnable20, cD4TEnable21, cD4TEnable22, cD4TEnable23, cD4TEnable24 As Boolean
    ''' <summary>
    ''' There are only 16 max-range and 16 min-range slots, against 24 names, units, enable flags
    ''' and colours. Channels 17 to 24 therefore have a name, unit, flag and colour here but no
    ''' address or range. Nothing keeps a minimum below its maximum, and both default to 0.0.
    ''' </summary>
    Private cMonitorMaxRange1, cMonitorMaxRange2, cMonitorMaxRange3, cMonitorMaxRange4, cMonitorMaxRange5, cMonitorMaxRange6 As Double
    ''' <summary>
    ''' Max ranges 7 to 12 are Double. Unlike the Short fields they keep fractions, so 12.5 stores
    ''' 12.5 with no rounding.
    ''' </summary>
    Private cMonitorMaxRange7, cMonitorMaxRange8, cMonitorMaxRange9, cMonitorMaxRange10, cMonitorMaxRange11, cMonitorMaxRange12 As Double
    ''' <summary>
    ''' Max ranges 13 to 16 close the sixteen range slots.
    ''' </summary>
    Private cMonitorMaxRange13, cMonitorMaxRange14, cMonitorMaxRange15, cMonitorMaxRange16 As Double
    ''' <summary>
    ''' Min ranges 1 to 6 default to 0.0 like the max ranges. An unset slot therefore reads with
    ''' minimum equal to maximum, and a span computed as max minus min comes out as 0.
    ''' </summary>
    Private cMonitorMinRange1, cMonitorMinRange2, cMonitorMinRange3, cMonitorMinRange4, cMonitorMinRange5, cMonitorMinRange6 As Double
    ''' <summary>
    ''' Min ranges 7 to 12 are set independently of the max ranges with the same number.
    ''' </summary>
    Private cMonitorMinRange7, cMonitorMinRange8, cMonitorMinRange9, cMonitorMinRange10, cMonitorMinRange11, cMonitorMinRange12 As Double
    ''' <summary>
    ''' Min ranges 13 to 16 are the last range slots.
    ''' </summary>
    Private cMonitorMinRange13, cMonitorMinRange14, cMonitorMinRange15, cMonitorMinRange16 As Double
    ''' <summary>
    ''' Colours are held as text with no format check. Each is Nothing until set, so a reader has to
    ''' cope with a missing colour.
    ''' </summary>
    Private cColorM1, cColorM2, cColorM3, cColorM4, cColorM5, cColorM6 As String
    ''' <summary>
    ''' Colours 7 to 12 are text, stored as given.
    ''' </summary>
    Private cColorM7, cColorM8, cColorM9, cColorM10, cColorM11, cColorM12 As String
    ''' <summary>
    ''' Colours 13 to 16 are the last colours with a matching address.
    ''' </summary>
    Private cColorM13, cColorM14, cColorM15, cColorM16 As String
    ''' <summary>
    ''' Colours 17 to 24 exist although there are only sixteen addresses, matching the twenty-four
    ''' names and units.
    ''' </summary>
    Private cColorM17, cColorM18, cColorM19, cColorM20, cColorM21, cColorM22, cColorM23, cColorM24 As String
    ''' <summary>
    ''' FTP settings are plain strings, Nothing until set.
    ''' </summary>
    Private cFTPSite, cFTPUserName, cFTPPW As String
    ''' <summary>
    ''' Identifiers are case-insensitive in VB, so the lowercase d in cVardigital3 to cVardigital8
    ''' has no effect. VarDigital3 and the others bind to these fields as written.
    ''' </summary>
    Private cVarDigital1, cVarDigital2, cVardigital3, cVardigital4, cVardigital5, cVardigital6, cVardigital7, cVardigital8 As String
    ''' <summary>
    ''' Eight analog variable slots, alongside the eight digital ones above, each with a display
    ''' name below.
    ''' </summary>
    Private cVarAnalog1, cVarAnalog2, cVarAnalog3, cVarAnalog4, cVarAnalog5, cVarAnalog6, cVarAnalog7, cVarAnalog8 As String
    ''' <summary>
    ''' Digital names pair with VarDigital1 to VarDigital8 by number, and analog names with
    ''' VarAnalog1 to VarAnalog8.
    ''' </summary>
    Private cVarDigName1, cVarDigName2, cVarDigName3, cVarDigName4, cVarDigName5, cVarDigName6, cVarDigName7, cVarDigName8 As String
    ''' <summary>
    ''' There are eight analog display names, like the digital names above. Note the spelling Anlg
    ''' in these names against Analog in VarAnalog.
    ''' </summary>
    Private cVarAnlgName1, cVarAnlgName2, cVarAnlgName3, cVarAnlgName4, cVarAnlgName5, cVarAnlgName6, cVarAnlgName7, cVarAnlgName8 As String
    ''' <summary>
    ''' All three names take the trailing As String, so cAuditEnableCkBx and cAuditCommentCkBx are
    ''' strings, not Booleans. Assigning True through their properties stores the text "True", and
    ''' both read as Nothing until set.
    ''' </summary>
    Private cAuditPassword, cAuditEnableCkBx, cAuditCommentCkBx As String
    ''' <summary>
    ''' cUserPINCkBx and cUserTimeCkBx are real Booleans, whereas cUserDays on the next line is a
    ''' String.
    ''' </summary>
    Private cUserPINCkBx, cUserTimeCkBx As Boolean
    ''' <summary>
    ''' cUserDays, cAutoLogoutTime and cLockOutTime hold numbers as text: assigning 30 stores "30".
    ''' Each reads as Nothing until set, so a reader that parses them has to handle Nothing.
    ''' </summary>
    Private cUserDays As String
    ''' <summary>
    ''' cAutoLogoutCkBx is Boolean, while cAutoLogoutTime on the next line is String. The flag and
    ''' the time are set independently, so the time can be Nothing while the flag is True.
    ''' </summary>
    Private cAutoLogoutCkBx As Boolean
    Private cAutoLogoutTime As String
    ''' <summary>
    ''' cDigitalSigCkBx is Boolean, declared between two String fields that hold times.
    ''' </summary>
    Private cDigitalSigCkBx As Boolean
    Private cLockOutTime As String
    ''' <summary>
    ''' cReAuthenticationCkBx is a Boolean like the other security check boxes, except the two audit
    ''' boxes, which are strings.
    ''' </summary>
    Private cReAuthenticationCkBx As Boolean
    ''' <summary>
    ''' Held as a String, not an index, so it records text rather than a list position.
    ''' </summary>
    Private cAutoLoginCmbBx As String
    ''' <summary>
    ''' Main is one Boolean per role, each reached through its own property: OpMain, TechMain and
    ''' SupMain.
    ''' </summary>
    Private cOpMain As Boolean
    Private cTechMain As Boolean
    Private cSupMain As Boolean
    ''' <summary>
    ''' These role flags sit outside the three blocks above but still come as Op, Tech and Sup
    ''' triples. Each of the three is stored separately, so giving a button to every role takes
    ''' three sets.
    ''' </summary>
    Private cOpPidSetsBtn As Boolean
    ''' <summary>
    ''' cTechPidSetsBtn is the technician member of the PidSets triple, changed only through
    ''' TechPidSetsBtn.
    ''' </summary>
    Private cTechPidSetsBtn As Boolean
    ''' <summary>
    ''' cSupPidSetsBtn completes the triple and starts False like the other two.
    ''' </summary>
    Private cSupPidSetsBtn As Boolean
    ''' <summary>
    ''' Graph colours stored as text, like the monitor colours.
    ''' </summary>
    Private cMGraphBackColor, cMGraphGridColor As String
    ''' <summary>
    ''' cTrendRunCkBx is Integer, although cBatchRunCkBx beside it is Boolean. Setting True through
    ''' TrendRunCkBx stores -1 and False stores 0, because VB converts True to -1. A read gives back
    ''' an Integer, and a test such as If TrendRunCkBx Then treats any nonzero value as checked.
    ''' </summary>
    Private cTrendRunCkBx As Integer
    ''' <summary>
    ''' cBatchRunCkBx is Boolean, so True reads back as True, while its neighbour cTrendRunCkBx
    ''' reads back -1.
    ''' </summary>
    Private cBatchRunCkBx As Boolean
    ''' <summary>
    ''' Axis limits, sample rates and axis titles are held as text. A number assigned through an
    ''' untyped setter is converted with the current culture, so 0.5 becomes "0,5" on a machine that
    ''' uses a comma. Readers that parse these strings back need the same culture.
    ''' </summary>
    Private cSampleRateValue, cYaxisMinL, cYaxisMaxL, cYaxisMinR, cYaxisMaxR, cGraphSampleRate, cAxisTitleL, cAxisTitleR As String
    ''' <summary>
    ''' Report button flags for the three roles, each independent of the others.
    ''' </summary>
    Private cOpReportBtn As Boolean
    ''' <summary>
    ''' cOpViewReportBtn and cOpConfigReportBtn below are separate from cOpReportBtn, and each has
    ''' its own property.
    ''' </summary>
    Private cOpViewReportBtn As Boolean
    Private cOpConfigReportBtn As Boolean
    ''' <summary>
    ''' The technician report flags mirror the operator report flags by name.
    ''' </summary>
    Private cTechReportBtn As Boolean
    Private cTechViewReportBtn As Boolean
    Private cTechConfigReportBtn As Boolean
    ''' <summary>
    ''' The supervisor report flags complete the three report triples.
    ''' </summary>
    Private cSupReportBtn As Boolean
    Private cSupViewReportBtn As Boolean
    Private cSupConfigReportBtn As Boolean
    ''' <summary>
    ''' Twelve PLC input name slots, with twelve matching off-name slots on the next line. Input
    ''' numbering runs 1 to 12.
    ''' </summary>
    Private cPLCINName1, cPLCINName2, cPLCINName3, cPLCINName4, cPLCINName5, cPLCINName6, cPLCINName7, cPLCINName8, cPLCINName9, cPLCINName10, cPLCINName11, cPLCINName12 As String
    ''' <summary>
    ''' Off names for inputs 1 to 12, the same count as the input names and matched to them by
    ''' number.
    ''' </summary>
    Private cPLCINOffName1, cPLCINOffName2, cPLCINOffName3, cPLCINOffName4, cPLCINOffName5, cPLCINOffName6, cPLCINOffName7, cPLCINOffName8, cPLCINOffName9, cPLCINOffName10, cPLCINOffName11, cPLCINOffName12 As String
    ''' <summary>
    ''' Only eight PLC output slots, each with a name and an off name. Output numbering runs 1 to 8,
    ''' not 12 like the inputs.
    ''' </summary>
    Private cPLCOUTName1, cPLCOUTName2, cPLCOUTName3, cPLCOUTName4, cPLCOUTName5, cPLCOUTName6, cPLCOUTName7, cPLCOUTName8 As String
    ''' <summary>
    ''' Off names for outputs 1 to 8, one for each output name.
    ''' </summary>
    Private cPLCOUTOffName1, cPLCOUTOffName2, cPLCOUTOffName3, cPLCOUTOffName4, cPLCOUTOffName5, cPLCOUTOffName6, cPLCOUTOffName7, cPLCOUTOffName8 As String
    ''' <summary>
    ''' cPLCIPAddr is plain text like cMonitorIPAddress, Nothing until set.
    ''' </summary>
    Private cPLCIPAddr As String
    ''' <summary>
    ''' cPLCNetworkAddr is Integer. Through the untyped setter, 2.5 stores 2 and 3.5 stores 4, and a
    ''' value beyond the Integer range throws OverflowException.
    ''' </summary>
    Private cPLCNetworkAddr As Integer
    ''' <summary>
    ''' Device-in-use flags. Nothing in this class makes them exclusive, so any combination,
    ''' including none, can be set.
    ''' </summary>
    Private cF4TUsedCkBx, cF4UsedCkBx, cPLCUsedCkBx, cVibeUsedCkBx, cD4TUsedCkBx, cPMUsedCkBx As Boolean
    ''' <summary>
    ''' MAC address as free text, with no format check.
    ''' </summary>
    Private cVibeMACAddr As String
    ''' <summary>
    ''' cVibeGpBx and cD4TGpBx are Booleans independent of the device-in-use flags above, so a group
    ''' flag can be True while the matching used flag is False.
    ''' </summary>
    Private cVibeGpBx, cD4TGpBx As Boolean
    ''' <summary>
    ''' Six groups of four pen flags, named by a group digit 1 to 6 and a slot digit 1 to 4, so 11
    ''' to 64 with no 15 to 19 or 25 to 29 in between.
    ''' </summary>
    Private cAinPenCkBx11, cAinPenCkBx12, cAinPenCkBx13, cAinPenCkBx14 As Boolean
    ''' <summary>
    ''' Group 2 pen flags, slots 1 to 4.
    ''' </summary>
    Private cAinPenCkBx21, cAinPenCkBx22, cAinPenCkBx23, cAinPenCkBx24 As Boolean
    ''' <summary>
    ''' Group 3 pen flags follow the same four-slot layout.
    ''' </summary>
    Private cAinPenCkBx31, cAinPenCkBx32, cAinPenCkBx33, cAinPenCkBx34 As Boolean
    ''' <summary>
    ''' Group 4 pen flags follow the same layout.
    ''' </summary>
    Private cAinPenCkBx41, cAinPenCkBx42, cAinPenCkBx43, cAinPenCkBx44 As Boolean
    ''' <summary>
    ''' Group 5 pen flags follow the same layout.
    ''' </summary>
    Private cAinPenCkBx51, cAinPenCkBx52, cAinPenCkBx53, cAinPenCkBx54 As Boolean
    ''' <summary>
    ''' Group 6 closes the grid at 64, so there are 24 pen flags in all.
    ''' </summary>
    Private cAinPenCkBx61, cAinPenCkBx62, cAinPenCkBx63, cAinPenCkBx64 As Boolean
    ''' <summary>
    ''' Integer axis settings laid out on the same 11 to 64 grid as the pen flags, all 0 until set.
    ''' </summary>
    Private cAxis11, cAxis12, cAxis13, cAxis14 As Integer
    ''' <summary>
    ''' Axis values for group 2. Each is an Integer, so a fractional value is rounded half to even.
    ''' </summary>
    Private cAxis21, cAxis22, cAxis23, cAxis24 As Integer
    ''' <summary>
    ''' Axis values for group 3.
    ''' </summary>
    Private cAxis31, cAxis32, cAxis33, cAxis34 As Integer
    ''' <summary>
    ''' Axis values for group 4.
    ''' </summary>
    Private cAxis41, cAxis42, cAxis43, cAxis44 As Integer
    ''' <summary>
    ''' Axis values for group 5.
    ''' </summary>
    Private cAxis51, cAxis52, cAxis53, cAxis54 As Integer
    ''' <summary>
    ''' Axis values for group 6. With four values in each of six groups there are 24 Integer axis
    ''' settings, one per pen flag.
    ''' </summary>
    Private cAxis61, cAxis62, cAxis63, cAxis64 As Integer
    ''' <summary>
    ''' Fonts and colours for the axes and annotations are stored as text. Nothing here checks that
    ''' the text describes a real font or colour.
    ''' </summary>
    Private cXAxisFont, cYAxisFont, cXAxisColor, cYAxisColor, cAnnoFont, cAnnoColor As String
    ''' <summary>
    ''' These M-prefixed graph settings are String like their counterparts without the prefix. The M
    ''' set has no annotation font or colour field.
    ''' </summary>
    Private cMSampleRateValue, cMYaxisMinL, cMYaxisMaxL, cMYaxisMinR, cMYaxisMaxR, cMGraphSampleRate As String
    ''' <summary>
    ''' The M-graph axis titles are independent of AxisTitleL and AxisTitleR.
    ''' </summary>
    Private cMAxisTitleL, cMAxisTitleR As String
    ''' <summary>
    ''' The M-graph axis fonts and colours are text, separate from XAxisFont and its neighbours.
    ''' </summary>
    Private cMXAxisFont, cMYAxisFont, cMXAxisColor, cMYAxisColor As String
    ''' <summary>
    ''' cRemoteServer holds host text, Nothing until set.
    ''' </summary>
    Private cRemoteServer As String
    ''' <summary>
    ''' cServerPort is Integer, while cEmailServerPort is a String. Given "25", this field stores
    ''' the number 25, while the email field stores the text "25".
    ''' </summary>
    Private cServerPort As Integer
    ''' <summary>
    ''' cServerUN is reached through ServerUN, which is typed As String, unlike most properties
    ''' here.
    ''' </summary>
    Private cServerUN As String
    ''' <summary>
    ''' cServerPW is reached through the typed ServerPW property.
    ''' </summary>
    Private cServerPW As String
    ''' <summary>
    ''' cServerEnable is a Boolean, independent of the server text fields, so it can be True while
    ''' RemoteServer is Nothing.
    ''' </summary>
    Private cServerEnable As Boolean
    ''' <summary>
    ''' Further Op, Tech and Sup triples. Each of the three flags in a triple is set and read on its
    ''' own.
    ''' </summary>
    Private cOpSaveGraphBtn As Boolean
    ''' <summary>
    ''' The save-graph flags form an Op, Tech and Sup triple, separate from the GraphBtn flags.
    ''' </summary>
    Private cTechSaveGraphBtn As Boolean
    Private cSupSaveGraphBtn As Boolean
    ''' <summary>
    ''' The view-profile triple is independent of the ProfileBtn flags.
    ''' </summary>
    Private cOpViewProfileBtn As Boolean
    Private cTechViewProfileBtn As Boolean
    Private cSupViewProfileBtn As Boolean
    ''' <summary>
    ''' The edit-profile triple is independent of the view-profile triple.
    ''' </summary>
    Private cOpEditProfileBtn As Boolean
    Private cTechEditProfileBtn As Boolean
    Private cSupEditProfileBtn As Boolean
    ''' <summary>
    ''' The offline-profile triple has a matching single node flag, cOfflineProfileNode.
    ''' </summary>
    Private cOpOfflineProfileBtn As Boolean
    Private cTechOfflineProfileBtn As Boolean
    Private cSupOfflineProfileBtn As Boolean
    ''' <summary>
    ''' The add-D4T triple has a single node flag, cAddD4TNode.
    ''' </summary>
    Private cOpAddD4TBtn As Boolean
    Private cTechAddD4TBtn As Boolean
    Private cSupAddD4TBtn As Boolean
    ''' <summary>
    ''' The edit-D4T triple has a single node flag, cEditD4TNode.
    ''' </summary>
    Private cOpEditD4TBtn As Boolean
    Private cTechEditD4TBtn As Boolean
    Private cSupEditD4TBtn As Boolean
    ''' <summary>
    ''' Tree-node flags for the D4T entries, held once for all roles like the other node flags.
    ''' </summary>
    Private cAddD4TNode As Boolean
    ''' <summary>
    ''' The properties for these two node flags are declared in Edit, Add order.
    ''' </summary>
    Private cEditD4TNode As Boolean
    ''' <summary>
    ''' The file node has one flag, while the file button has a flag per role on the next lines.
    ''' </summary>
    Private cFileNode As Boolean
    ''' <summary>
    ''' cOpFileBtn starts the file-button triple, changed only through OpFileBtn.
    ''' </summary>
    Private cOpFileBtn As Boolean
    ''' <summary>
    ''' cTechFileBtn is independent of cOpFileBtn.
    ''' </summary>
    Private cTechFileBtn As Boolean
    ''' <summary>
    ''' cSupFileBtn completes the file-button triple.
    ''' </summary>
    Private cSupFileBtn As Boolean
    ''' <summary>
    ''' Read and written only through the property named Verison.
    ''' </summary>
    Private cVersion As String
    ''' <summary>
    ''' Six scan input strings, each paired by number with the flag on the next line.
    ''' </summary>
    Private cScanInput1, cScanInput2, cScanInput3, cScanInput4, cScanInput5, cScanInput6 As String
    ''' <summary>
    ''' Scan input flags are separate from the input text, so a slot can be flagged while its text
    ''' is Nothing.
    ''' </summary>
    Private cScanInputCkBx1, cScanInputCkBx2, cScanInputCkBx3, cScanInputCkBx4, cScanInputCkBx5, cScanInputCkBx6 As Boolean
    ''' <summary>
    ''' Twenty-five control-group strings, numbered 1 to 25, each Nothing until set.
    ''' </summary>
    Private cControlGroup1, cControlGroup2, cControlGroup3, cControlGroup4, cControlGroup5, cControlGroup6 As String
    ''' <summary>
    ''' Control groups 7 to 12 continue the one-field-per-slot layout.
    ''' </summary>
    Private cControlGroup7, cControlGroup8, cControlGroup9, cControlGroup10, cControlGroup11, cControlGroup12 As String
    ''' <summary>
    ''' Control groups 13 to 18.
    ''' </summary>
    Private cControlGroup13, cControlGroup14, cControlGroup15, cControlGroup16, cControlGroup17, cControlGroup18 As String
    ''' <summary>
    ''' Control groups 19 to 25. This line has seven fields, bringing the total to 25.
    ''' </summary>
    Private cControlGroup19, cControlGroup20, cControlGroup21, cControlGroup22, cControlGroup23, cControlGroup24, cControlGroup25 As String
    ''' <summary>
    ''' Product-map and scanner flags, both False until set.
    ''' </summary>
    Private cProductMapCkBx As Boolean
    ''' <summary>
    ''' cScannerCkBx is a separate Boolean from the scanner buttons and ScanNode. Setting one
    ''' changes none of the others.
    ''' </summary>
    Private cScannerCkBx As Boolean
    ''' <summary>
    ''' Declared with upper bound 24, so each product array has 25 slots, indices 0 to 24, all
    ''' Nothing until filled.
    ''' </summary>
    Private cProduct1(24) As String
    ''' <summary>
    ''' cProduct2 has its own 25-slot array, so the forty product arrays hold 1000 string slots
    ''' between them.
    ''' </summary>
    Private cProduct2(24) As String
    Private cProduct3(24) As String
    Private cProduct4(24) As String
    Private cProduct5(24) As String
    Private cProduct6(24) As String
    Private cProduct7(24) As String
    Private cProduct8(24) As String
    Private cProduct9(24) As String
    ''' <summary>
    ''' cProduct10 is sized the same as the others. Indexing 25 or beyond throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private cProduct10(24) As String
    Private cProduct11(24) As String
    Private cProduct12(24) As String
    Private cProduct13(24) As String
    Private cProduct14(24) As String
    Private cProduct15(24) As String
    Private cProduct16(24) As String
    Private cProduct17(24) As String
    Private cProduct18(24) As String
    Private cProduct19(24) As String
    ''' <summary>
    ''' cProduct20, like every product array, starts allocated, so reading an element before any set
    ''' gives Nothing rather than failing.
    ''' </summary>
    Private cProduct20(24) As String
    Private cProduct21(24) As String
    Private cProduct22(24) As String
    Private cProduct23(24) As String
    Private cProduct24(24) As String
    Private cProduct25(24) As String
    Private cProduct26(24) As String
    Private cProduct27(24) As String
    Private cProduct28(24) As String
    Private cProduct29(24) As String
    ''' <summary>
    ''' cProduct30 is a distinct array. Nothing links its contents to any other product array.
    ''' </summary>
    Private cProduct30(24) As String
    Private cProduct31(24) As String
    Private cProduct32(24) As String
    Private cProduct33(24) As String
    Private cProduct34(24) As String
    Private cProduct35(24) As String
    Private cProduct36(24) As String
    Private cProduct37(24) As String
    Private cProduct38(24) As String
    Private cProduct39(24) As String
    ''' <summary>
    ''' cProduct40 is the last. Forty product arrays match the forty slots of cProfileNameArray by
    ''' count, but nothing here ties a product array to an index of that array.
    ''' </summary>
    Private cProduct40(24) As String
    ''' <summary>
    ''' Upper bound 39 gives 40 slots, indices 0 to 39. The field is Public and also exposed through
    ''' ProfileNameArray, so both routes reach the same array.
    ''' </summary>
    Public cProfileNameArray(39) As String
    ''' <summary>
    ''' These fields are Public and also wrapped by plain properties. A write through either route
    ''' lands in the same storage, since the setters add no checks or side effects.
    ''' </summary>
    Public cPowerOffFlag As Boolean
    ''' <summary>
    ''' cHideMenuCkBx is Public, so code can read or write it without going through HideMenuCkBx.
    ''' </summary>
    Public cHideMenuCkBx As Boolean
    ''' <summary>
    ''' Every e-mail field here is a String, the port included. Setting 25 through EmailServerPort
    ''' stores "25", and readers that need a number have to parse it back.
    ''' </summary>
    Public cEmailServerPort, cEmailServerSmtp, cEmailServerPW, cEmailServerUser As String
    ''' <summary>
    ''' cEmailToAddr and cEmailSubject are Public strings, each also wrapped by a property.
    ''' </summary>
    Public cEmailToAddr, cEmailSubject As String
    ''' <summary>
    ''' cEmailAlarm and cEmailProfile are Public Booleans, independent of cSMSAlarm and cSMSProfile.
    ''' </summary>
    Public cEmailAlarm, cEmailProfile As Boolean
    ''' <summary>
    ''' cDisplayScale is a Public Boolean, unrelated to the Short cInputScale.
    ''' </summary>
    Public cDisplayScale As Boolean
    ''' <summary>
    ''' cSerialNumber is an Integer. A string such as "12A" set through SerialNumber throws
    ''' InvalidCastException, and 7.5 stores 8 because the conversion rounds half to even.
    ''' </summary>
    Public cSerialNumber As Integer
    ''' <summary>
    ''' cRuiBaudRate is Private, reached only through the typed RuiBaudRate property.
    ''' </summary>
    Private cRuiBaudRate As Integer
    ''' <summary>
    ''' Public fields wrapped by SMSAlarm and SMSProfile, with both routes sharing storage.
    ''' </summary>
    Public cSMSAlarm, cSMSProfile As Boolean

    ''' <summary>
    ''' Declared without As, so the property is Object and the file relies on Option Strict Off. The
    ''' setter converts into the Boolean field: Nothing stores False, "True" or "1" stores True, "0"
    ''' stores False, and text such as "yes" throws InvalidCastException. The getter hands back the
    ''' Boolean boxed as Object. Every untyped property over a Boolean field below behaves the same
    ''' way.
    ''' </summary>
    Public Property TechF4TBtn
        Get
            ' The getter hands back the field boxed as Object. A caller that assigns it to a
            ' Boolean unboxes it, and one that joins it into text gets "True" or "False".
            Return cTechF4TBtn
        End Get
        Set(ByVal Value)
            ' The conversion to Boolean runs before the store, so input that throws leaves the
            ' previous value in place.
            cTechF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared after TechF4TBtn although the fields list the operator flag first. The two are
    ''' paired by name only.
    ''' </summary>
    Public Property OpF4TBtn
        Get
            Return cOpF4TBtn
        End Get
        Set(ByVal Value)
            ' A number converts by a zero test: 0 stores False, while 2 or -1 stores True.
            cOpF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechF4Btn reaches only cTechF4Btn. The similar TechF4TBtn is a separate flag.
    ''' </summary>
    Public Property TechF4Btn
        Get
            Return cTechF4Btn
        End Get
        Set(ByVal Value)
            cTechF4Btn = Value
        End Set
    End Property
    ''' <summary>
    ''' Nothing links TechPMBtn to OpPMBtn, declared two properties later. Each stores into its own
    ''' field.
    ''' </summary>
    Public Property TechPMBtn
        Get
            Return cTechPMBtn
        End Get
        Set(ByVal Value)
            cTechPMBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpF4Btn and OpF4TBtn both start False, so a caller granting both must set both.
    ''' </summary>
    Public Property OpF4Btn
        Get
            Return cOpF4Btn
        End Get
        Set(ByVal Value)
            cOpF4Btn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpPMBtn reaches cOpPMBtn only.
    ''' </summary>
    Public Property OpPMBtn
        Get
            Return cOpPMBtn
        End Get
        Set(ByVal Value)
            cOpPMBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechEmailBtn is independent of EmailNode. Granting the button does not set the tree-node
    ''' flag.
    ''' </summary>
    Public Property TechEmailBtn
        Get
            Return cTechEmailBtn
        End Get
        Set(ByVal Value)
            cTechEmailBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpEmailBtn is likewise independent of EmailNode and of the email server settings.
    ''' </summary>
    Public Property OpEmailBtn
        Get
            Return cOpEmailBtn
        End Get
        Set(ByVal Value)
            cOpEmailBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechCellBtn is a per-role flag, while CellNode is single.
    ''' </summary>
    Public Property TechCellBtn
        Get
            Return cTechCellBtn
        End Get
        Set(ByVal Value)
            cTechCellBtn = Value
        End Set
    End Property
    Public Property OpCellBtn
        Get
            Return cOpCellBtn
        End Get
        Set(ByVal Value)
            cOpCellBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechTrendBtn is separate from TrendRunCkBx, which holds an Integer rather than a Boolean.
    ''' </summary>
    Public Property TechTrendBtn
        Get
            Return cTechTrendBtn
        End Get
        Set(ByVal Value)
            cTechTrendBtn = Value
        End Set
    End Property
    Public Property OpTrendBtn
        Get
            Return cOpTrendBtn
        End Get
        Set(ByVal Value)
            cOpTrendBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechAlarmBtn is independent of the Alarm14, Alarm58 and SoftAlarms flags for the same role.
    ''' </summary>
    Public Property TechAlarmBtn
        Get
            Return cTechAlarmBtn
        End Get
        Set(ByVal Value)
            cTechAlarmBtn = Value
        End Set
    End Property
    Public Property OpAlarmBtn
        Get
            Return cOpAlarmBtn
        End Get
        Set(ByVal Value)
            cOpAlarmBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpSoftAlarmsBtn is declared here, between OpAlarmBtn and TechControlBtn, while
    ''' TechSoftAlarmsBtn comes much later.
    ''' </summary>
    Public Property OpSoftAlarmsBtn
        Get
            Return cOpSoftAlarmsBtn
        End Get
        Set(ByVal Value)
            cOpSoftAlarmsBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechControlBtn is a Boolean, separate from the twenty-five ControlGroup strings.
    ''' </summary>
    Public Property TechControlBtn
        Get
            Return cTechControlBtn
        End Get
        Set(ByVal Value)
            cTechControlBtn = Value
        End Set
    End Property
    Public Property OpControlBtn
        Get
            Return cOpControlBtn
        End Get
        Set(ByVal Value)
            cOpControlBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechProfileBtn is independent of the view, edit and offline profile flags for technicians.
    ''' </summary>
    Public Property TechProfileBtn
        Get
            Return cTechProfileBtn
        End Get
        Set(ByVal Value)
            cTechProfileBtn = Value
        End Set
    End Property
    Public Property OpProfileBtn
        Get
            Return cOpProfileBtn
        End Get
        Set(ByVal Value)
            cOpProfileBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechGraphBtn and TechSaveGraphBtn are separate flags.
    ''' </summary>
    Public Property TechGraphBtn
        Get
            Return cTechGraphBtn
        End Get
        Set(ByVal Value)
            cTechGraphBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechTolBtn reaches cTechTolBtn. Its operator partner OpTolBtn is declared after OpGraphBtn.
    ''' </summary>
    Public Property TechTolBtn
        Get
            Return cTechTolBtn
        End Get
        Set(ByVal Value)
            cTechTolBtn = Value
        End Set
    End Property
    Public Property OpGraphBtn
        Get
            Return cOpGraphBtn
        End Get
        Set(ByVal Value)
            cOpGraphBtn = Value
        End Set
    End Property
    Public Property OpTolBtn
        Get
            Return cOpTolBtn
        End Get
        Set(ByVal Value)
            cOpTolBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpAddRMSBtn is per role, while AddRMSNode is one flag for all roles.
    ''' </summary>
    Public Property OpAddRMSBtn
        Get
            Return cOpAddRMSBtn
        End Get
        Set(ByVal Value)
            cOpAddRMSBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechAddRMSBtn changes only the technician flag. OpAddRMSBtn and SupAddRMSBtn stay as they
    ''' were.
    ''' </summary>
    Public Property TechAddRMSBtn
        Get
            Return cTechAddRMSBtn
        End Get
        Set(ByVal Value)
            cTechAddRMSBtn = Value
        End Set
    End Property
    Public Property OpEditRMSBtn
        Get
            Return cOpEditRMSBtn
        End Get
        Set(ByVal Value)
            cOpEditRMSBtn = Value
        End Set
    End Property
    Public Property TechEditRMSBtn
        Get
            Return cTechEditRMSBtn
        End Get
        Set(ByVal Value)
            cTechEditRMSBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpRemoveRMSBtn is the operator flag. RemoveRMSNode is a separate single node flag.
    ''' </summary>
    Public Property OpRemoveRMSBtn
        Get
            Return cOpRemoveRMSBtn
        End Get
        Set(ByVal Value)
            cOpRemoveRMSBtn = Value
        End Set
    End Property
    Public Property TechRemoveRMSBtn
        Get
            Return cTechRemoveRMSBtn
        End Get
        Set(ByVal Value)
            cTechRemoveRMSBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpMonitorValuesBtn is independent of MonitorValuesNode and of the monitor name and address
    ''' settings.
    ''' </summary>
    Public Property OpMonitorValuesBtn
        Get
            Return cOpMonitorValuesBtn
        End Get
        Set(ByVal Value)
            cOpMonitorValuesBtn = Value
        End Set
    End Property
    Public Property TechMonitorValuesBtn
        Get
            Return cTechMonitorValuesBtn
        End Get
        Set(ByVal Value)
            cTechMonitorValuesBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechTuneBtn reaches cTechTuneBtn. Its operator partner OpTuneBtn follows a few properties
    ''' later.
    ''' </summary>
    Public Property TechTuneBtn
        Get
            Return cTechTuneBtn
        End Get
        Set(ByVal Value)
            cTechTuneBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechRemoteControlBtn and TechRemotePCBtn are two different flags.
    ''' </summary>
    Public Property TechRemoteControlBtn
        Get
            Return cTechRemoteControlBtn
        End Get
        Set(ByVal Value)
            cTechRemoteControlBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechDatabaseBtn is declared before TechDataBtn, but the two hold separate flags.
    ''' </summary>
    Public Property TechDatabaseBtn
        Get
            Return cTechDatabaseBtn
        End Get
        Set(ByVal Value)
            cTechDatabaseBtn = Value
        End Set
    End Property
    Public Property OpTuneBtn
        Get
            Return cOpTuneBtn
        End Get
        Set(ByVal Value)
            cOpTuneBtn = Value
        End Set
    End Property
    Public Property OpRemoteControlBtn
        Get
            Return cOpRemoteControlBtn
        End Get
        Set(ByVal Value)
            cOpRemoteControlBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechDataBtn reaches only cTechDataBtn. The data log, encrypt and view flags each have their
    ''' own property.
    ''' </summary>
    Public Property TechDataBtn
        Get
            Return cTechDataBtn
        End Get
        Set(ByVal Value)
            cTechDataBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechSoftAlarmsBtn completes the pair with OpSoftAlarmsBtn. SupSoftAlarmsBtn is in the
    ''' supervisor section.
    ''' </summary>
    Public Property TechSoftAlarmsBtn
        Get
            Return cTechSoftAlarmsBtn
        End Get
        Set(ByVal Value)
            cTechSoftAlarmsBtn = Value
        End Set
    End Property

    ''' <summary>
    ''' OpSecureBtn is independent of SecurityNode, and both start False.
    ''' </summary>
    Public Property OpSecureBtn
        Get
            Return cOpSecureBtn
        End Get
        Set(ByVal Value)
            cOpSecureBtn = Value
        End Set
    End Property
    Public Property TechSecureBtn
        Get
            Return cTechSecureBtn
        End Get
        Set(ByVal Value)
            cTechSecureBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpScannerBtn is separate from ScannerCkBx and ScanNode.
    ''' </summary>
    Public Property OpScannerBtn
        Get
            Return cOpScannerBtn
        End Get
        Set(ByVal Value)
            cOpScannerBtn = Value
        End Set
    End Property
    Public Property TechScannerBtn
        Get
            ' The parentheses around the field only group the expression. The result is still the
            ' field's value boxed as Object.
            Return (cTechScannerBtn)
        End Get
        Set(ByVal Value)
            cTechScannerBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpWebBtn and WebNode are separate flags.
    ''' </summary>
    Public Property OpWebBtn
        Get
            Return (cOpWebBtn)
        End Get
        Set(ByVal Value)
            cOpWebBtn = Value
        End Set
    End Property
    Public Property TechWebBtn
        Get
            Return (cTechWebBtn)
        End Get
        Set(ByVal Value)
            cTechWebBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpInitConfigBtn is a per-role flag. InitConfigNode is single.
    ''' </summary>
    Public Property OpInitConfigBtn
        Get
            Return (cOpInitConfigBtn)
        End Get
        Set(ByVal Value)
            cOpInitConfigBtn = Value
        End Set
    End Property
    Public Property TechInitConfigBtn
        Get
            Return (cTechInitConfigBtn)
        End Get
        Set(ByVal Value)
            cTechInitConfigBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpQualityBtn is independent of QualityNode.
    ''' </summary>
    Public Property OpQualityBtn
        Get
            Return cOpQualityBtn
        End Get
        Set(ByVal Value)
            cOpQualityBtn = Value
        End Set
    End Property
    Public Property TechQualityBtn
        Get
            Return cTechQualityBtn
        End Get
        Set(ByVal Value)
            cTechQualityBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpRemotePCBtn is independent of RemotePCNode and of the remote server settings.
    ''' </summary>
    Public Property OpRemotePCBtn
        Get
            Return cOpRemotePCBtn
        End Get
        Set(ByVal Value)
            cOpRemotePCBtn = Value
        End Set
    End Property
    Public Property TechRemotePCBtn
        Get
            Return cTechRemotePCBtn
        End Get
        Set(ByVal Value)
            cTechRemotePCBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpEditF4TBtn reaches cOpEditF4TBtn only.
    ''' </summary>
    Public Property OpEditF4TBtn
        Get
            Return cOpEditF4TBtn
        End Get
        Set(ByVal Value)
            cOpEditF4TBtn = Value
        End Set
    End Property
    Public Property TechEditF4TBtn
        Get
            Return cTechEditF4TBtn
        End Get
        Set(ByVal Value)
            cTechEditF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpDataBtn is declared before OpDatabaseBtn, and each reaches its own field.
    ''' </summary>
    Public Property OpDataBtn
        Get
            Return cOpDataBtn
        End Get
        Set(ByVal Value)
            cOpDataBtn = Value
        End Set
    End Property
    Public Property OpDatabaseBtn
        Get
            Return cOpDatabaseBtn
        End Get
        Set(ByVal Value)
            cOpDatabaseBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpRemoveF4TBtn is per role. RemoveF4Node, with no T, is single.
    ''' </summary>
    Public Property OpRemoveF4TBtn
        Get
            Return cOpRemoveF4TBtn
        End Get
        Set(ByVal Value)
            cOpRemoveF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpAlarm14Btn and OpAlarm58Btn are separate, and setting one leaves the other as it was.
    ''' </summary>
    Public Property OpAlarm14Btn
        Get
            Return cOpAlarm14Btn
        End Get
        Set(ByVal Value)
            cOpAlarm14Btn = Value
        End Set
    End Property
    Public Property OpAlarm58Btn
        Get
            Return cOpAlarm58Btn
        End Get
        Set(ByVal Value)
            cOpAlarm58Btn = Value
        End Set
    End Property
    Public Property OpLimitBtn
        Get
            Return cOpLimitBtn
        End Get
        Set(ByVal Value)
            cOpLimitBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpBatchInfoBtn is separate from OpBatchInputBtn, OpBatchMapBtn and OpBatchSetupBtn, declared
    ''' near the end.
    ''' </summary>
    Public Property OpBatchInfoBtn
        Get
            Return cOpBatchInfoBtn
        End Get
        Set(ByVal Value)
            cOpBatchInfoBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpDataLogBtn reaches cOpDataLogBtn only.
    ''' </summary>
    Public Property OpDataLogBtn
        Get
            Return cOpDataLogBtn
        End Get
        Set(ByVal Value)
            cOpDataLogBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpDataEncryptBtn only holds a flag. This class does no encryption.
    ''' </summary>
    Public Property OpDataEncryptBtn
        Get
            Return cOpDataEncryptBtn
        End Get
        Set(ByVal Value)
            cOpDataEncryptBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpDataViewBtn is the last of the operator data flags.
    ''' </summary>
    Public Property OpDataViewBtn
        Get
            Return cOpDataViewBtn
        End Get
        Set(ByVal Value)
            cOpDataViewBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechAlarm14Btn pairs with OpAlarm14Btn by name.
    ''' </summary>
    Public Property TechAlarm14Btn
        Get
            Return cTechAlarm14Btn
        End Get
        Set(ByVal Value)
            cTechAlarm14Btn = Value
        End Set
    End Property
    Public Property TechAlarm58Btn
        Get
            Return cTechAlarm58Btn
        End Get
        Set(ByVal Value)
            cTechAlarm58Btn = Value
        End Set
    End Property
    Public Property TechLimitBtn
        Get
            Return cTechLimitBtn
        End Get
        Set(ByVal Value)
            cTechLimitBtn = Value
        End Set
    End Property
    Public Property TechBatchInfoBtn
        Get
            Return cTechBatchInfoBtn
        End Get
        Set(ByVal Value)
            cTechBatchInfoBtn = Value
        End Set
    End Property
    Public Property TechDataLogBtn
        Get
            Return cTechDataLogBtn
        End Get
        Set(ByVal Value)
            cTechDataLogBtn = Value
        End Set
    End Property
    Public Property TechDataEncryptBtn
        Get
            Return cTechDataEncryptBtn
        End Get
        Set(ByVal Value)
            cTechDataEncryptBtn = Value
        End Set
    End Property
    Public Property TechDataViewBtn
        Get
            Return cTechDataViewBtn
        End Get
        Set(ByVal Value)
            cTechDataViewBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechRemoveF4TBtn closes the run of technician properties. SupF4TBtn starts the supervisor
    ''' run.
    ''' </summary>
    Public Property TechRemoveF4TBtn
        Get
            Return cTechRemoveF4TBtn
        End Get
        Set(ByVal Value)
            cTechRemoveF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupF4TBtn starts the supervisor properties. Granting a feature to operators and technicians
    ''' does not grant it here.
    ''' </summary>
    Public Property SupF4TBtn
        Get
            Return cSupF4TBtn
        End Get
        Set(ByVal Value)
            cSupF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupF4Btn differs from SupF4TBtn by one letter, and the two are stored separately.
    ''' </summary>
    Public Property SupF4Btn
        Get
            Return cSupF4Btn
        End Get
        Set(ByVal Value)
            cSupF4Btn = Value
        End Set
    End Property
    Public Property SupPMBtn
        Get
            Return cSupPMBtn
        End Get
        Set(ByVal Value)
            cSupPMBtn = Value
        End Set
    End Property
    Public Property SupEmailBtn
        Get
            Return cSupEmailBtn
        End Get
        Set(ByVal Value)
            cSupEmailBtn = Value
        End Set
    End Property
    Public Property SupCellBtn
        Get
            Return cSupCellBtn
        End Get
        Set(ByVal Value)
            cSupCellBtn = Value
        End Set
    End Property
    Public Property SupTrendBtn
        Get
            Return cSupTrendBtn
        End Get
        Set(ByVal Value)
            cSupTrendBtn = Value
        End Set
    End Property
    Public Property SupAlarmBtn
        Get
            Return cSupAlarmBtn
        End Get
        Set(ByVal Value)
            cSupAlarmBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupSoftAlarmsBtn pairs by name with OpSoftAlarmsBtn and TechSoftAlarmsBtn.
    ''' </summary>
    Public Property SupSoftAlarmsBtn
        Get
            Return cSupSoftAlarmsBtn
        End Get
        Set(ByVal Value)
            cSupSoftAlarmsBtn = Value
        End Set
    End Property
    Public Property SupControlBtn
        Get
            Return cSupControlBtn
        End Get
        Set(ByVal Value)
            cSupControlBtn = Value
        End Set
    End Property
    Public Property SupProfileBtn
        Get
            Return cSupProfileBtn
        End Get
        Set(ByVal Value)
            cSupProfileBtn = Value
        End Set
    End Property
    Public Property SupGraphBtn
        Get
            Return cSupGraphBtn
        End Get
        Set(ByVal Value)
            cSupGraphBtn = Value
        End Set
    End Property
    Public Property SupTolBtn
        Get
            Return cSupTolBtn
        End Get
        Set(ByVal Value)
            cSupTolBtn = Value
        End Set
    End Property
    Public Property SupTuneBtn
        Get
            Return cSupTuneBtn
        End Get
        Set(ByVal Value)
            cSupTuneBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupRemoteControlBtn is separate from SupRemotePCBtn.
    ''' </summary>
    Public Property SupRemoteControlBtn
        Get
            Return cSupRemoteControlBtn
        End Get
        Set(ByVal Value)
            cSupRemoteControlBtn = Value
        End Set
    End Property

    ''' <summary>
    ''' SupAddRMSBtn is per role. AddRMSNode is single.
    ''' </summary>
    Public Property SupAddRMSBtn
        Get
            Return cSupAddRMSBtn
        End Get
        Set(ByVal Value)
            cSupAddRMSBtn = Value
        End Set
    End Property
    Public Property SupEditRMSBtn
        Get
            Return cSupEditRMSBtn
        End Get
        Set(ByVal Value)
            cSupEditRMSBtn = Value
        End Set
    End Property
    Public Property SupRemoveRMSBtn
        Get
            Return cSupRemoveRMSBtn
        End Get
        Set(ByVal Value)
            cSupRemoveRMSBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupMonitorValuesBtn is independent of MonitorValuesNode.
    ''' </summary>
    Public Property SupMonitorValuesBtn
        Get
            Return cSupMonitorValuesBtn
        End Get
        Set(ByVal Value)
            cSupMonitorValuesBtn = Value
        End Set
    End Property
    Public Property SupDataBtn
        Get
            Return cSupDataBtn
        End Get
        Set(ByVal Value)
            cSupDataBtn = Value
        End Set
    End Property
    Public Property SupDatabaseBtn
        Get
            Return cSupDatabaseBtn
        End Get
        Set(ByVal Value)
            cSupDatabaseBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupSecureBtn is independent of SecurityNode.
    ''' </summary>
    Public Property SupSecureBtn
        Get
            Return cSupSecureBtn
        End Get
        Set(ByVal Value)
            cSupSecureBtn = Value
        End Set
    End Property
    Public Property SupEditF4TBtn
        Get
            Return cSupEditF4TBtn
        End Get
        Set(ByVal Value)
            cSupEditF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupScannerBtn is independent of ScannerCkBx.
    ''' </summary>
    Public Property SupScannerBtn
        Get
            Return cSupScannerBtn
        End Get
        Set(ByVal Value)
            cSupScannerBtn = Value
        End Set
    End Property
    Public Property SupWebBtn
        Get
            Return cSupWebBtn
        End Get
        Set(ByVal Value)
            cSupWebBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupInitConfigBtn pairs with OpInitConfigBtn and TechInitConfigBtn by name.
    ''' </summary>
    Public Property SupInitConfigBtn
        Get
            Return cSupInitConfigBtn
        End Get
        Set(ByVal Value)
            cSupInitConfigBtn = Value
        End Set
    End Property
    Public Property SupQualityBtn
        Get
            Return cSupQualityBtn
        End Get
        Set(ByVal Value)
            cSupQualityBtn = Value
        End Set
    End Property
    Public Property SupRemotePCBtn
        Get
            Return cSupRemotePCBtn
        End Get
        Set(ByVal Value)
            cSupRemotePCBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupRemoveF4TBtn pairs with RemoveF4Node only by meaning. The two are separate fields.
    ''' </summary>
    Public Property SupRemoveF4TBtn
        Get
            Return cSupRemoveF4TBtn
        End Get
        Set(ByVal Value)
            cSupRemoveF4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupAlarm14Btn and SupAlarm58Btn are separate flags.
    ''' </summary>
    Public Property SupAlarm14Btn
        Get
            Return cSupAlarm14Btn
        End Get
        Set(ByVal Value)
            cSupAlarm14Btn = Value
        End Set
    End Property
    Public Property SupAlarm58Btn
        Get
            Return cSupAlarm58Btn
        End Get
        Set(ByVal Value)
            cSupAlarm58Btn = Value
        End Set
    End Property
    Public Property SupLimitBtn
        Get
            Return cSupLimitBtn
        End Get
        Set(ByVal Value)
            cSupLimitBtn = Value
        End Set
    End Property
    Public Property SupBatchInfoBtn
        Get
            Return cSupBatchInfoBtn
        End Get
        Set(ByVal Value)
            cSupBatchInfoBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupDataLogBtn reaches cSupDataLogBtn only.
    ''' </summary>
    Public Property SupDataLogBtn
        Get
            Return cSupDataLogBtn
        End Get
        Set(ByVal Value)
            cSupDataLogBtn = Value
        End Set
    End Property
    Public Property SupDataEncryptBtn
        Get
            Return cSupDataEncryptBtn
        End Get
        Set(ByVal Value)
            cSupDataEncryptBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupDataViewBtn is the last of this supervisor run. Further Sup flags are declared later
    ''' beside their Op and Tech partners.
    ''' </summary>
    Public Property SupDataViewBtn
        Get
            Return cSupDataViewBtn
        End Get
        Set(ByVal Value)
            cSupDataViewBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Boolean field. Nothing stores False, and a non-Boolean string throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property SettingsNode
        Get
            ' Returns the node flag boxed as Object. It has no per-role copy.
            Return cSettingsNode
        End Get
        Set(ByVal Value)
            cSettingsNode = Value
        End Set
    End Property
    ''' <summary>
    ''' NewF4TNode is separate from NewF4Node.
    ''' </summary>
    Public Property NewF4TNode
        Get
            Return cNewF4TNode
        End Get
        Set(ByVal Value)
            cNewF4TNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Comms1Node belongs to the first of three sets of five node flags. Comms2Node and Comms3Node
    ''' are independent.
    ''' </summary>
    Public Property Comms1Node
        Get
            Return cComms1Node
        End Get
        Set(ByVal Value)
            cComms1Node = Value
        End Set
    End Property
    Public Property Sensor1Node
        Get
            Return cSensor1Node
        End Get
        Set(ByVal Value)
            cSensor1Node = Value
        End Set
    End Property
    Public Property Var1Node
        Get
            Return cVar1Node
        End Get
        Set(ByVal Value)
            cVar1Node = Value
        End Set
    End Property
    Public Property Alerts1Node
        Get
            Return cAlerts1Node
        End Get
        Set(ByVal Value)
            cAlerts1Node = Value
        End Set
    End Property
    Public Property Menu1Node
        Get
            Return cMenu1Node
        End Get
        Set(ByVal Value)
            cMenu1Node = Value
        End Set
    End Property
    Public Property NewF4Node
        Get
            Return cNewF4Node
        End Get
        Set(ByVal Value)
            cNewF4Node = Value
        End Set
    End Property
    Public Property NewPMNode
        Get
            Return cNewPMNode
        End Get
        Set(ByVal Value)
            cNewPMNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Comms2Node is changed only through this property, with no link to the first or third set.
    ''' </summary>
    Public Property Comms2Node
        Get
            Return cComms2Node
        End Get
        Set(ByVal Value)
            cComms2Node = Value
        End Set
    End Property
    Public Property Sensor2Node
        Get
            Return cSensor2Node
        End Get
        Set(ByVal Value)
            cSensor2Node = Value
        End Set
    End Property
    Public Property Var2Node
        Get
            Return cVar2Node
        End Get
        Set(ByVal Value)
            cVar2Node = Value
        End Set
    End Property
    Public Property Alerts2Node
        Get
            Return cAlerts2Node
        End Get
        Set(ByVal Value)
            cAlerts2Node = Value
        End Set
    End Property
    Public Property Menu2Node
        Get
            Return cMenu2Node
        End Get
        Set(ByVal Value)
            cMenu2Node = Value
        End Set
    End Property
    Public Property EditF4Node
        Get
            Return cEditF4Node
        End Get
        Set(ByVal Value)
            cEditF4Node = Value
        End Set
    End Property
    ''' <summary>
    ''' Comms3Node belongs to the third set, which sits after EditF4Node in the field list.
    ''' </summary>
    Public Property Comms3Node
        Get
            Return cComms3Node
        End Get
        Set(ByVal Value)
            cComms3Node = Value
        End Set
    End Property
    Public Property Sensor3Node
        Get
            Return cSensor3Node
        End Get
        Set(ByVal Value)
            cSensor3Node = Value
        End Set
    End Property
    Public Property Var3Node
        Get
            Return cVar3Node
        End Get
        Set(ByVal Value)
            cVar3Node = Value
        End Set
    End Property
    Public Property Alerts3Node
        Get
            Return cAlerts3Node
        End Get
        Set(ByVal Value)
            cAlerts3Node = Value
        End Set
    End Property
    Public Property Menu3Node
        Get
            Return cMenu3Node
        End Get
        Set(ByVal Value)
            cMenu3Node = Value
        End Set
    End Property
    ''' <summary>
    ''' EmailNode is independent of the email buttons and email server settings.
    ''' </summary>
    Public Property EmailNode
        Get
            Return cEmailNode
        End Get
        Set(ByVal Value)
            cEmailNode = Value
        End Set
    End Property
    Public Property CellNode
        Get
            Return cCellNode
        End Get
        Set(ByVal Value)
            cCellNode = Value
        End Set
    End Property
    ''' <summary>
    ''' RemoveF4Node has no T in its name, unlike the RemoveF4T buttons.
    ''' </summary>
    Public Property RemoveF4Node
        Get
            Return cRemoveF4Node
        End Get
        Set(ByVal Value)
            cRemoveF4Node = Value
        End Set
    End Property
    ''' <summary>
    ''' RemoveRMSNode is declared before EditRMSNode and AddRMSNode, the reverse of the field order.
    ''' </summary>
    Public Property RemoveRMSNode
        Get
            Return cRemoveRMSNode
        End Get
        Set(ByVal Value)
            cRemoveRMSNode = Value
        End Set
    End Property
    Public Property EditRMSNode
        Get
            Return cEditRMSNode
        End Get
        Set(ByVal Value)
            cEditRMSNode = Value
        End Set
    End Property
    Public Property AddRMSNode
        Get
            Return cAddRMSNode
        End Get
        Set(ByVal Value)
            cAddRMSNode = Value
        End Set
    End Property
    ''' <summary>
    ''' HistNode is a single tree-node flag with no matching button flag in this class.
    ''' </summary>
    Public Property HistNode
        Get
            Return cHistNode
        End Get
        Set(ByVal Value)
            cHistNode = Value
        End Set
    End Property
    ''' <summary>
    ''' SecurityNode is independent of the Secure button flags.
    ''' </summary>
    Public Property SecurityNode
        Get
            Return cSecurityNode
        End Get
        Set(ByVal Value)
            cSecurityNode = Value
        End Set
    End Property
    ''' <summary>
    ''' UsersNode is separate from the user check boxes such as UserPINCkBx.
    ''' </summary>
    Public Property UsersNode
        Get
            Return (cUsersNode)
        End Get
        Set(ByVal Value)
            cUsersNode = Value
        End Set
    End Property
    ''' <summary>
    ''' PassNode holds a flag only. The password slots are separate strings.
    ''' </summary>
    Public Property PassNode
        Get
            Return (cPassNode)
        End Get
        Set(ByVal Value)
            cPassNode = Value
        End Set
    End Property
    ''' <summary>
    ''' ScanNode is independent of ScannerCkBx and the scan inputs.
    ''' </summary>
    Public Property ScanNode
        Get
            Return (cScanNode)
        End Get
        Set(ByVal Value)
            cScanNode = Value
        End Set
    End Property
    Public Property WebNode
        Get
            Return (cWebNode)
        End Get
        Set(ByVal Value)
            cWebNode = Value
        End Set
    End Property
    Public Property InitConfigNode
        Get
            Return (cInitConfigNode)
        End Get
        Set(ByVal Value)
            cInitConfigNode = Value
        End Set
    End Property
    Public Property QualityNode
        Get
            Return (cQualityNode)
        End Get
        Set(ByVal Value)
            cQualityNode = Value
        End Set
    End Property
    Public Property RemotePCNode
        Get
            Return (cRemotePCNode)
        End Get
        Set(ByVal Value)
            cRemotePCNode = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorValuesNode is the last node property in this run. GroupNode and its partners come
    ''' after ProfileNameArray.
    ''' </summary>
    Public Property MonitorValuesNode
        Get
            Return (cMonitorValuesNode)
        End Get
        Set(ByVal Value)
            cMonitorValuesNode = Value
        End Set
    End Property
    ''' <summary>
    ''' String field behind an untyped property. A number passed in is stored as its text form.
    ''' </summary>
    Public Property Password1
        Get
            ' The String field comes back as Object, and Nothing comes back as Nothing, so a
            ' caller that calls a string method on the result has to allow for that.
            Return (cPassword1)
        End Get
        Set(ByVal Value)
            ' The value is stored as given, with no trimming, so leading or trailing spaces are
            ' kept.
            cPassword1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Password2 is stored independently of Password1, so two slots can hold the same text.
    ''' </summary>
    Public Property Password2
        Get
            Return (cPassword2)
        End Get
        Set(ByVal Value)
            cPassword2 = Value
        End Set
    End Property
    Public Property Password3
        Get
            Return (cPassword3)
        End Get
        Set(ByVal Value)
            cPassword3 = Value
        End Set
    End Property
    Public Property Password4
        Get
            Return (cPassword4)
        End Get
        Set(ByVal Value)
            cPassword4 = Value
        End Set
    End Property
    Public Property Password5
        Get
            Return (cPassword5)
        End Get
        Set(ByVal Value)
            cPassword5 = Value
        End Set
    End Property
    Public Property Password6
        Get
            Return (cPassword6)
        End Get
        Set(ByVal Value)
            cPassword6 = Value
        End Set
    End Property
    Public Property Password7
        Get
            Return (cPassword7)
        End Get
        Set(ByVal Value)
            cPassword7 = Value
        End Set
    End Property
    Public Property Password8
        Get
            Return (cPassword8)
        End Get
        Set(ByVal Value)
            cPassword8 = Value
        End Set
    End Property
    Public Property Password9
        Get
            Return (cPassword9)
        End Get
        Set(ByVal Value)
            cPassword9 = Value
        End Set
    End Property
    Public Property Password10
        Get
            Return (cPassword10)
        End Get
        Set(ByVal Value)
            ' Password10 is the last slot. A caller looking for an eleventh has no field to use.
            cPassword10 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Short field: 12 and "12" both store 12, and "12.7" stores 13. Text
    ''' that is not numeric throws InvalidCastException rather than storing 0.
    ''' </summary>
    Public Property MonitorAddr1
        Get
            ' The Short comes back boxed, and a caller that assigns it to an Integer widens it
            ' without loss.
            Return (cMonitorAddr1)
        End Get
        Set(ByVal Value)
            ' Conversion runs before the store, so True stores -1 and Nothing stores 0. A value
            ' that throws leaves the old address in place.
            cMonitorAddr1 = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorAddr2 follows the same conversion as MonitorAddr1.
    ''' </summary>
    Public Property MonitorAddr2
        Get
            Return (cMonitorAddr2)
        End Get
        Set(ByVal Value)
            cMonitorAddr2 = Value
        End Set
    End Property
    Public Property MonitorAddr3
        Get
            Return (cMonitorAddr3)
        End Get
        Set(ByVal Value)
            cMonitorAddr3 = Value
        End Set
    End Property
    Public Property MonitorAddr4
        Get
            Return (cMonitorAddr4)
        End Get
        Set(ByVal Value)
            cMonitorAddr4 = Value
        End Set
    End Property
    Public Property MonitorAddr5
        Get
            Return (cMonitorAddr5)
        End Get
        Set(ByVal Value)
            cMonitorAddr5 = Value
        End Set
    End Property
    Public Property MonitorAddr6
        Get
            Return (cMonitorAddr6)
        End Get
        Set(ByVal Value)
            cMonitorAddr6 = Value
        End Set
    End Property
    Public Property MonitorAddr7
        Get
            Return (cMonitorAddr7)
        End Get
        Set(ByVal Value)
            cMonitorAddr7 = Value
        End Set
    End Property
    Public Property MonitorAddr8
        Get
            Return (cMonitorAddr8)
        End Get
        Set(ByVal Value)
            cMonitorAddr8 = Value
        End Set
    End Property
    Public Property MonitorAddr9
        Get
            Return (cMonitorAddr9)
        End Get
        Set(ByVal Value)
            cMonitorAddr9 = Value
        End Set
    End Property
    Public Property MonitorAddr10
        Get
            Return (cMonitorAddr10)
        End Get
        Set(ByVal Value)
            cMonitorAddr10 = Value
        End Set
    End Property
    Public Property MonitorAddr11
        Get
            Return (cMonitorAddr11)
        End Get
        Set(ByVal Value)
            cMonitorAddr11 = Value
        End Set
    End Property
    Public Property MonitorAddr12
        Get
            Return (cMonitorAddr12)
        End Get
        Set(ByVal Value)
            cMonitorAddr12 = Value
        End Set
    End Property
    Public Property MonitorAddr13
        Get
            Return (cMonitorAddr13)
        End Get
        Set(ByVal Value)
            cMonitorAddr13 = Value
        End Set
    End Property
    Public Property MonitorAddr14
        Get
            Return (cMonitorAddr14)
        End Get
        Set(ByVal Value)
            cMonitorAddr14 = Value
        End Set
    End Property
    Public Property MonitorAddr15
        Get
            Return (cMonitorAddr15)
        End Get
        Set(ByVal Value)
            cMonitorAddr15 = Value
        End Set
    End Property
    Public Property MonitorAddr16
        Get
            Return (cMonitorAddr16)
        End Get
        Set(ByVal Value)
            ' MonitorAddr16 is the last address. Monitor names 17 to 24 have no address to go with
            ' them.
            cMonitorAddr16 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Short field. 40000 throws OverflowException.
    ''' </summary>
    Public Property MonitorNetworkAddr
        Get
            Return (cMonitorNetworkAddr)
        End Get
        Set(ByVal Value)
            ' 32767.5 rounds half to even to 32768 and then overflows, while -32768.5 rounds to
            ' -32768 and fits.
            cMonitorNetworkAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorNetworkAddr2 has the same Short range as the first network address.
    ''' </summary>
    Public Property MonitorNetworkAddr2
        Get
            Return (cMonitorNetworkAddr2)
        End Get
        Set(ByVal Value)
            cMonitorNetworkAddr2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Short field. A non-numeric string throws InvalidCastException, and a
    ''' value out of range throws OverflowException.
    ''' </summary>
    Public Property MonitorDevice
        Get
            Return (cMonitorDevice)
        End Get
        Set(ByVal Value)
            ' True stores -1, because VB converts True to -1 before narrowing to Short.
            cMonitorDevice = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorChan holds one value, not one per monitor slot.
    ''' </summary>
    Public Property MonitorChan
        Get
            Return (cMonitorChan)
        End Get
        Set(ByVal Value)
            cMonitorChan = Value
        End Set
    End Property
    ''' <summary>
    ''' Short field. Assigning a port name as text, rather than a number, throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property MonitorComPort
        Get
            Return (cMonitorComPort)
        End Get
        Set(ByVal Value)
            ' A value that throws leaves the previous port number in place.
            cMonitorComPort = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning 38400 or more through this setter throws OverflowException, because the Short
    ''' field tops out at 32767. RuiBaudRate is an Integer and takes 115200.
    ''' </summary>
    Public Property MonitorBaudrate
        Get
            Return (cMonitorBaudrate)
        End Get
        Set(ByVal Value)
            ' 19200 is stored, while 38400 throws and leaves the previous baud rate unchanged.
            cMonitorBaudrate = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorTabName is free text, Nothing until set.
    ''' </summary>
    Public Property MonitorTabName
        Get
            Return (cMonitorTabName)
        End Get
        Set(ByVal Value)
            ' A number passed in is stored as its text form.
            cMonitorTabName = Value
        End Set
    End Property
    ''' <summary>
    ''' String field. An address is stored exactly as passed, and no parsing takes place here.
    ''' </summary>
    Public Property MonitorIPAddress
        Get
            Return (cMonitorIPAddress)
        End Get
        Set(ByVal Value)
            ' Nothing stores Nothing, so a cleared address reads as Nothing and not as text.
            cMonitorIPAddress = Value
        End Set
    End Property
    ''' <summary>
    ''' String field, Nothing until set.
    ''' </summary>
    Public Property MonitorName1
        Get
            Return (cMonitorName1)
        End Get
        Set(ByVal Value)
            ' A number passed in becomes text, so MonitorName1 set to 5 reads back "5".
            cMonitorName1 = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorName2 is independent of MonitorName1, so duplicate names are accepted.
    ''' </summary>
    Public Property MonitorName2
        Get
            Return (cMonitorName2)
        End Get
        Set(ByVal Value)
            cMonitorName2 = Value
        End Set
    End Property
    Public Property MonitorName3
        Get
            Return (cMonitorName3)
        End Get
        Set(ByVal Value)
            cMonitorName3 = Value
        End Set
    End Property
    Public Property MonitorName4
        Get
            Return (cMonitorName4)
        End Get
        Set(ByVal Value)
            cMonitorName4 = Value
        End Set
    End Property
    Public Property MonitorName5
        Get
            Return (cMonitorName5)
        End Get
        Set(ByVal Value)
            cMonitorName5 = Value
        End Set
    End Property
    Public Property MonitorName6
        Get
            Return (cMonitorName6)
        End Get
        Set(ByVal Value)
            cMonitorName6 = Value
        End Set
    End Property
    Public Property MonitorName7
        Get
            Return (cMonitorName7)
        End Get
        Set(ByVal Value)
            cMonitorName7 = Value
        End Set
    End Property
    Public Property MonitorName8
        Get
            Return (cMonitorName8)
        End Get
        Set(ByVal Value)
            cMonitorName8 = Value
        End Set
    End Property
    Public Property MonitorName9
        Get
            Return (cMonitorName9)
        End Get
        Set(ByVal Value)
            cMonitorName9 = Value
        End Set
    End Property
    Public Property MonitorName10
        Get
            Return (cMonitorName10)
        End Get
        Set(ByVal Value)
            cMonitorName10 = Value
        End Set
    End Property
    Public Property MonitorName11
        Get
            Return (cMonitorName11)
        End Get
        Set(ByVal Value)
            cMonitorName11 = Value
        End Set
    End Property
    Public Property MonitorName12
        Get
            Return (cMonitorName12)
        End Get
        Set(ByVal Value)
            cMonitorName12 = Value
        End Set
    End Property
    Public Property MonitorName13
        Get
            Return (cMonitorName13)
        End Get
        Set(ByVal Value)
            cMonitorName13 = Value
        End Set
    End Property
    Public Property MonitorName14
        Get
            Return (cMonitorName14)
        End Get
        Set(ByVal Value)
            cMonitorName14 = Value
        End Set
    End Property
    Public Property MonitorName15
        Get
            Return (cMonitorName15)
        End Get
        Set(ByVal Value)
            cMonitorName15 = Value
        End Set
    End Property
    Public Property MonitorName16
        Get
            Return (cMonitorName16)
        End Get
        Set(ByVal Value)
            cMonitorName16 = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorName17 is the first name slot with no address or range here.
    ''' </summary>
    Public Property MonitorName17
        Get
            Return (cMonitorName17)
        End Get
        Set(ByVal Value)
            cMonitorName17 = Value
        End Set
    End Property
    Public Property MonitorName18
        Get
            Return (cMonitorName18)
        End Get
        Set(ByVal Value)
            cMonitorName18 = Value
        End Set
    End Property
    Public Property MonitorName19
        Get
            Return (cMonitorName19)
        End Get
        Set(ByVal Value)
            cMonitorName19 = Value
        End Set
    End Property
    Public Property MonitorName20
        Get
            Return (cMonitorName20)
        End Get
        Set(ByVal Value)
            cMonitorName20 = Value
        End Set
    End Property
    Public Property MonitorName21
        Get
            Return (cMonitorName21)
        End Get
        Set(ByVal Value)
            cMonitorName21 = Value
        End Set
    End Property
    Public Property MonitorName22
        Get
            Return (cMonitorName22)
        End Get
        Set(ByVal Value)
            cMonitorName22 = Value
        End Set
    End Property
    Public Property MonitorName23
        Get
            Return (cMonitorName23)
        End Get
        Set(ByVal Value)
            cMonitorName23 = Value
        End Set
    End Property
    Public Property MonitorName24
        Get
            Return (cMonitorName24)
        End Get
        Set(ByVal Value)
            cMonitorName24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Unit text for monitor slot 1, stored separately from its name.
    ''' </summary>
    Public Property D4TUnit1
        Get
            Return (cD4TUnit1)
        End Get
        Set(ByVal Value)
            ' A number passed in is stored as text.
            cD4TUnit1 = Value
        End Set
    End Property
    Public Property D4TUnit2
        Get
            Return (cD4TUnit2)
        End Get
        Set(ByVal Value)
            cD4TUnit2 = Value
        End Set
    End Property
    Public Property D4TUnit3
        Get
            Return (cD4TUnit3)
        End Get
        Set(ByVal Value)
            cD4TUnit3 = Value
        End Set
    End Property
    Public Property D4TUnit4
        Get
            Return (cD4TUnit4)
        End Get
        Set(ByVal Value)
            cD4TUnit4 = Value
        End Set
    End Property
    Public Property D4TUnit5
        Get
            Return (cD4TUnit5)
        End Get
        Set(ByVal Value)
            cD4TUnit5 = Value
        End Set
    End Property
    Public Property D4TUnit6
        Get
            Return (cD4TUnit6)
        End Get
        Set(ByVal Value)
            cD4TUnit6 = Value
        End Set
    End Property
    Public Property D4TUnit7
        Get
            Return (cD4TUnit7)
        End Get
        Set(ByVal Value)
            cD4TUnit7 = Value
        End Set
    End Property
    Public Property D4TUnit8
        Get
            Return (cD4TUnit8)
        End Get
        Set(ByVal Value)
            cD4TUnit8 = Value
        End Set
    End Property
    Public Property D4TUnit9
        Get
            Return (cD4TUnit9)
        End Get
        Set(ByVal Value)
            cD4TUnit9 = Value
        End Set
    End Property
    Public Property D4TUnit10
        Get
            Return (cD4TUnit10)
        End Get
        Set(ByVal Value)
            cD4TUnit10 = Value
        End Set
    End Property
    Public Property D4TUnit11
        Get
            Return (cD4TUnit11)
        End Get
        Set(ByVal Value)
            cD4TUnit11 = Value
        End Set
    End Property
    Public Property D4TUnit12
        Get
            Return (cD4TUnit12)
        End Get
        Set(ByVal Value)
            cD4TUnit12 = Value
        End Set
    End Property
    Public Property D4TUnit13
        Get
            Return (cD4TUnit13)
        End Get
        Set(ByVal Value)
            cD4TUnit13 = Value
        End Set
    End Property
    Public Property D4TUnit14
        Get
            Return (cD4TUnit14)
        End Get
        Set(ByVal Value)
            cD4TUnit14 = Value
        End Set
    End Property
    Public Property D4TUnit15
        Get
            Return (cD4TUnit15)
        End Get
        Set(ByVal Value)
            cD4TUnit15 = Value
        End Set
    End Property
    Public Property D4TUnit16
        Get
            Return (cD4TUnit16)
        End Get
        Set(ByVal Value)
            cD4TUnit16 = Value
        End Set
    End Property
    ''' <summary>
    ''' D4TUnit17 is the first unit slot with no address or range in this class.
    ''' </summary>
    Public Property D4TUnit17
        Get
            Return (cD4TUnit17)
        End Get
        Set(ByVal Value)
            cD4TUnit17 = Value
        End Set
    End Property
    Public Property D4TUnit18
        Get
            Return (cD4TUnit18)
        End Get
        Set(ByVal Value)
            cD4TUnit18 = Value
        End Set
    End Property
    Public Property D4TUnit19
        Get
            Return (cD4TUnit19)
        End Get
        Set(ByVal Value)
            cD4TUnit19 = Value
        End Set
    End Property
    Public Property D4TUnit20
        Get
            Return (cD4TUnit20)
        End Get
        Set(ByVal Value)
            cD4TUnit20 = Value
        End Set
    End Property
    Public Property D4TUnit21
        Get
            Return (cD4TUnit21)
        End Get
        Set(ByVal Value)
            cD4TUnit21 = Value
        End Set
    End Property
    Public Property D4TUnit22
        Get
            Return (cD4TUnit22)
        End Get
        Set(ByVal Value)
            cD4TUnit22 = Value
        End Set
    End Property
    Public Property D4TUnit23
        Get
            Return (cD4TUnit23)
        End Get
        Set(ByVal Value)
            cD4TUnit23 = Value
        End Set
    End Property
    Public Property D4TUnit24
        Get
            Return (cD4TUnit24)
        End Get
        Set(ByVal Value)
            cD4TUnit24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Boolean field. Assigning Nothing stores False, so clearing the value
    ''' and disabling it give the same result.
    ''' </summary>
    Public Property D4TEnable1
        Get
            Return (cD4TEnable1)
        End Get
        Set(ByVal Value)
            ' "1" stores True and "0" stores False, following the string-to-Boolean conversion.
            cD4TEnable1 = Value
        End Set
    End Property
    Public Property D4TEnable2
        Get
            Return (cD4TEnable2)
        End Get
        Set(ByVal Value)
            cD4TEnable2 = Value
        End Set
    End Property
    Public Property D4TEnable3
        Get
            Return (cD4TEnable3)
        End Get
        Set(ByVal Value)
            cD4TEnable3 = Value
        End Set
    End Property
    Public Property D4TEnable4
        Get
            Return (cD4TEnable4)
        End Get
        Set(ByVal Value)
            cD4TEnable4 = Value
        End Set
    End Property
    Public Property D4TEnable5
        Get
            Return (cD4TEnable5)
        End Get
        Set(ByVal Value)
            cD4TEnable5 = Value
        End Set
    End Property
    Public Property D4TEnable6
        Get
            Return (cD4TEnable6)
        End Get
        Set(ByVal Value)
            cD4TEnable6 = Value
        End Set
    End Property
    Public Property D4TEnable7
        Get
            Return (cD4TEnable7)
        End Get
        Set(ByVal Value)
            cD4TEnable7 = Value
        End Set
    End Property
    Public Property D4TEnable8
        Get
            Return (cD4TEnable8)
        End Get
        Set(ByVal Value)
            cD4TEnable8 = Value
        End Set
    End Property
    Public Property D4TEnable9
        Get
            Return (cD4TEnable9)
        End Get
        Set(ByVal Value)
            cD4TEnable9 = Value
        End Set
    End Property
    Public Property D4TEnable10
        Get
            Return (cD4TEnable10)
        End Get
        Set(ByVal Value)
            cD4TEnable10 = Value
        End Set
    End Property
    Public Property D4TEnable11
        Get
            Return (cD4TEnable11)
        End Get
        Set(ByVal Value)
            cD4TEnable11 = Value
        End Set
    End Property
    Public Property D4TEnable12
        Get
            Return (cD4TEnable12)
        End Get
        Set(ByVal Value)
            cD4TEnable12 = Value
        End Set
    End Property
    Public Property D4TEnable13
        Get
            Return (cD4TEnable13)
        End Get
        Set(ByVal Value)
            cD4TEnable13 = Value
        End Set
    End Property
    Public Property D4TEnable14
        Get
            Return (cD4TEnable14)
        End Get
        Set(ByVal Value)
            cD4TEnable14 = Value
        End Set
    End Property
    Public Property D4TEnable15
        Get
            Return (cD4TEnable15)
        End Get
        Set(ByVal Value)
            cD4TEnable15 = Value
        End Set
    End Property
    Public Property D4TEnable16
        Get
            Return (cD4TEnable16)
        End Get
        Set(ByVal Value)
            cD4TEnable16 = Value
        End Set
    End Property
    ''' <summary>
    ''' D4TEnable17 can be set True although slot 17 has no address here.
    ''' </summary>
    Public Property D4TEnable17
        Get
            Return (cD4TEnable17)
        End Get
        Set(ByVal Value)
            cD4TEnable17 = Value
        End Set
    End Property
    Public Property D4TEnable18
        Get
            Return (cD4TEnable18)
        End Get
        Set(ByVal Value)
            cD4TEnable18 = Value
        End Set
    End Property
    Public Property D4TEnable19
        Get
            Return (cD4TEnable19)
        End Get
        Set(ByVal Value)
            cD4TEnable19 = Value
        End Set
    End Property
    Public Property D4TEnable20
        Get
            Return (cD4TEnable20)
        End Get
        Set(ByVal Value)
            cD4TEnable20 = Value
        End Set
    End Property
    Public Property D4TEnable21
        Get
            Return (cD4TEnable21)
        End Get
        Set(ByVal Value)
            cD4TEnable21 = Value
        End Set
    End Property
    Public Property D4TEnable22
        Get
            Return (cD4TEnable22)
        End Get
        Set(ByVal Value)
            cD4TEnable22 = Value
        End Set
    End Property
    Public Property D4TEnable23
        Get
            Return (cD4TEnable23)
        End Get
        Set(ByVal Value)
            cD4TEnable23 = Value
        End Set
    End Property
    Public Property D4TEnable24
        Get
            Return (cD4TEnable24)
        End Get
        Set(ByVal Value)
            cD4TEnable24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Double field. A string is parsed with the current culture, so its
    ''' decimal separator has to match the machine's settings. Text that does not parse throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property MonitorMaxRange1
        Get
            Return (cMonitorMaxRange1)
        End Get
        Set(ByVal Value)
            ' Nothing stores 0.0 and True stores -1.0. A value that throws leaves the old range in
            ' place.
            cMonitorMaxRange1 = Value
        End Set
    End Property
    ''' <summary>
    ''' MonitorMaxRange2 takes the same conversions as MonitorMaxRange1.
    ''' </summary>
    Public Property MonitorMaxRange2
        Get
            Return (cMonitorMaxRange2)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange2 = Value
        End Set
    End Property
    Public Property MonitorMaxRange3
        Get
            Return (cMonitorMaxRange3)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange3 = Value
        End Set
    End Property
    Public Property MonitorMaxRange4
        Get
            Return (cMonitorMaxRange4)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange4 = Value
        End Set
    End Property
    Public Property MonitorMaxRange5
        Get
            Return (cMonitorMaxRange5)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange5 = Value
        End Set
    End Property
    Public Property MonitorMaxRange6
        Get
            Return (cMonitorMaxRange6)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange6 = Value
        End Set
    End Property
    Public Property MonitorMaxRange7
        Get
            Return (cMonitorMaxRange7)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange7 = Value
        End Set
    End Property
    Public Property MonitorMaxRange8
        Get
            Return (cMonitorMaxRange8)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange8 = Value
        End Set
    End Property
    Public Property MonitorMaxRange9
        Get
            Return (cMonitorMaxRange9)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange9 = Value
        End Set
    End Property
    Public Property MonitorMaxRange10
        Get
            Return (cMonitorMaxRange10)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange10 = Value
        End Set
    End Property
    Public Property MonitorMaxRange11
        Get
            Return (cMonitorMaxRange11)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange11 = Value
        End Set
    End Property
    Public Property MonitorMaxRange12
        Get
            Return (cMonitorMaxRange12)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange12 = Value
        End Set
    End Property
    Public Property MonitorMaxRange13
        Get
            Return (cMonitorMaxRange13)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange13 = Value
        End Set
    End Property
    Public Property MonitorMaxRange14
        Get
            Return (cMonitorMaxRange14)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange14 = Value
        End Set
    End Property
    Public Property MonitorMaxRange15
        Get
            Return (cMonitorMaxRange15)
        End Get
        Set(ByVal Value)
            cMonitorMaxRange15 = Value
        End Set
    End Property
    Public Property MonitorMaxRange16
        Get
            Return (cMonitorMaxRange16)
        End Get
        Set(ByVal Value)
            ' MonitorMaxRange16 is the last maximum range, with no seventeenth.
            cMonitorMaxRange16 = Value
        End Set
    End Property
    ''' <summary>
    ''' Minimum ranges are stored independently of the maximums, so setting a minimum above its
    ''' maximum is accepted here without complaint.
    ''' </summary>
    Public Property MonitorMinRange1
        Get
            Return (cMonitorMinRange1)
        End Get
        Set(ByVal Value)
            ' Nothing stores 0.0, the same as the default minimum.
            cMonitorMinRange1 = Value
        End Set
    End Property
    Public Property MonitorMinRange2
        Get
            Return (cMonitorMinRange2)
        End Get
        Set(ByVal Value)
            cMonitorMinRange2 = Value
        End Set
    End Property
    Public Property MonitorMinRange3
        Get
            Return (cMonitorMinRange3)
        End Get
        Set(ByVal Value)
            cMonitorMinRange3 = Value
        End Set
    End Property
    Public Property MonitorMinRange4
        Get
            Return (cMonitorMinRange4)
        End Get
        Set(ByVal Value)
            cMonitorMinRange4 = Value
        End Set
    End Property
    Public Property MonitorMinRange5
        Get
            Return (cMonitorMinRange5)
        End Get
        Set(ByVal Value)
            cMonitorMinRange5 = Value
        End Set
    End Property
    Public Property MonitorMinRange6
        Get
            Return (cMonitorMinRange6)
        End Get
        Set(ByVal Value)
            cMonitorMinRange6 = Value
        End Set
    End Property
    Public Property MonitorMinRange7
        Get
            Return (cMonitorMinRange7)
        End Get
        Set(ByVal Value)
            cMonitorMinRange7 = Value
        End Set
    End Property
    Public Property MonitorMinRange8
        Get
            Return (cMonitorMinRange8)
        End Get
        Set(ByVal Value)
            cMonitorMinRange8 = Value
        End Set
    End Property
    Public Property MonitorMinRange9
        Get
            Return (cMonitorMinRange9)
        End Get
        Set(ByVal Value)
            cMonitorMinRange9 = Value
        End Set
    End Property
    Public Property MonitorMinRange10
        Get
            Return (cMonitorMinRange10)
        End Get
        Set(ByVal Value)
            cMonitorMinRange10 = Value
        End Set
    End Property
    Public Property MonitorMinRange11
        Get
            Return (cMonitorMinRange11)
        End Get
        Set(ByVal Value)
            cMonitorMinRange11 = Value
        End Set
    End Property
    Public Property MonitorMinRange12
        Get
            Return (cMonitorMinRange12)
        End Get
        Set(ByVal Value)
            cMonitorMinRange12 = Value
        End Set
    End Property
    Public Property MonitorMinRange13
        Get
            Return (cMonitorMinRange13)
        End Get
        Set(ByVal Value)
            cMonitorMinRange13 = Value
        End Set
    End Property
    Public Property MonitorMinRange14
        Get
            Return (cMonitorMinRange14)
        End Get
        Set(ByVal Value)
            cMonitorMinRange14 = Value
        End Set
    End Property
    Public Property MonitorMinRange15
        Get
            Return (cMonitorMinRange15)
        End Get
        Set(ByVal Value)
            cMonitorMinRange15 = Value
        End Set
    End Property
    Public Property MonitorMinRange16
        Get
            Return (cMonitorMinRange16)
        End Get
        Set(ByVal Value)
            ' MonitorMinRange16 is the last minimum range.
            cMonitorMinRange16 = Value
        End Set
    End Property
    ''' <summary>
    ''' String field. Whatever text is passed is stored unchanged.
    ''' </summary>
    Public Property ColorM1
        Get
            Return (cColorM1)
        End Get
        Set(ByVal Value)
            ' Nothing stores Nothing, and a number becomes its text form.
            cColorM1 = Value
        End Set
    End Property
    Public Property ColorM2
        Get
            Return (cColorM2)
        End Get
        Set(ByVal Value)
            cColorM2 = Value
        End Set
    End Property
    Public Property ColorM3
        Get
            Return (cColorM3)
        End Get
        Set(ByVal Value)
            cColorM3 = Value
        End Set
    End Property
    Public Property ColorM4
        Get
            Return (cColorM4)
        End Get
        Set(ByVal Value)
            cColorM4 = Value
        End Set
    End Property
    Public Property ColorM5
        Get
            Return (cColorM5)
        End Get
        Set(ByVal Value)
            cColorM5 = Value
        End Set
    End Property
    Public Property ColorM6
        Get
            Return (cColorM6)
        End Get
        Set(ByVal Value)
            cColorM6 = Value
        End Set
    End Property
    Public Property ColorM7
        Get
            Return (cColorM7)
        End Get
        Set(ByVal Value)
            cColorM7 = Value
        End Set
    End Property
    Public Property ColorM8
        Get
            Return (cColorM8)
        End Get
        Set(ByVal Value)
            cColorM8 = Value
        End Set
    End Property
    Public Property ColorM9
        Get
            Return (cColorM9)
        End Get
        Set(ByVal Value)
            cColorM9 = Value
        End Set
    End Property
    Public Property ColorM10
        Get
            Return (cColorM10)
        End Get
        Set(ByVal Value)
            cColorM10 = Value
        End Set
    End Property
    Public Property ColorM11
        Get
            Return (cColorM11)
        End Get
        Set(ByVal Value)
            cColorM11 = Value
        End Set
    End Property
    Public Property ColorM12
        Get
            Return (cColorM12)
        End Get
        Set(ByVal Value)
            cColorM12 = Value
        End Set
    End Property
    Public Property ColorM13
        Get
            Return (cColorM13)
        End Get
        Set(ByVal Value)
            cColorM13 = Value
        End Set
    End Property
    Public Property ColorM14
        Get
            Return (cColorM14)
        End Get
        Set(ByVal Value)
            cColorM14 = Value
        End Set
    End Property
    Public Property ColorM15
        Get
            Return (cColorM15)
        End Get
        Set(ByVal Value)
            cColorM15 = Value
        End Set
    End Property
    Public Property ColorM16
        Get
            Return (cColorM16)
        End Get
        Set(ByVal Value)
            cColorM16 = Value
        End Set
    End Property
    ''' <summary>
    ''' ColorM17 is the first colour slot with no address or range here.
    ''' </summary>
    Public Property ColorM17
        Get
            Return (cColorM17)
        End Get
        Set(ByVal Value)
            cColorM17 = Value
        End Set
    End Property
    Public Property ColorM18
        Get
            Return (cColorM18)
        End Get
        Set(ByVal Value)
            cColorM18 = Value
        End Set
    End Property
    Public Property ColorM19
        Get
            Return (cColorM19)
        End Get
        Set(ByVal Value)
            cColorM19 = Value
        End Set
    End Property
    Public Property ColorM20
        Get
            Return (cColorM20)
        End Get
        Set(ByVal Value)
            cColorM20 = Value
        End Set
    End Property
    Public Property ColorM21
        Get
            Return (cColorM21)
        End Get
        Set(ByVal Value)
            cColorM21 = Value
        End Set
    End Property
    Public Property ColorM22
        Get
            Return (cColorM22)
        End Get
        Set(ByVal Value)
            cColorM22 = Value
        End Set
    End Property
    Public Property ColorM23
        Get
            Return (cColorM23)
        End Get
        Set(ByVal Value)
            cColorM23 = Value
        End Set
    End Property
    Public Property ColorM24
        Get
            Return (cColorM24)
        End Get
        Set(ByVal Value)
            cColorM24 = Value
        End Set
    End Property
    ''' <summary>
    ''' String field with no format check.
    ''' </summary>
    Public Property FTPSite
        Get
            Return (cFTPSite)
        End Get
        Set(ByVal Value)
            ' The site text is stored unchanged.
            cFTPSite = Value
        End Set
    End Property
    Public Property FTPUserName
        Get
            Return (cFTPUserName)
        End Get
        Set(ByVal Value)
            cFTPUserName = Value
        End Set
    End Property
    ''' <summary>
    ''' FTPPW is plain text, stored as given and handed back unchanged by the getter.
    ''' </summary>
    Public Property FTPPW
        Get
            Return (cFTPPW)
        End Get
        Set(ByVal Value)
            cFTPPW = Value
        End Set
    End Property
    ''' <summary>
    ''' String field, so a number passed in becomes text.
    ''' </summary>
    Public Property VarDigital1
        Get
            Return (cVarDigital1)
        End Get
        Set(ByVal Value)
            ' True stores "True" and 3 stores "3".
            cVarDigital1 = Value
        End Set
    End Property
    Public Property VarDigital2
        Get
            Return (cVarDigital2)
        End Get
        Set(ByVal Value)
            cVarDigital2 = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns cVardigital3, which is the same identifier as cVarDigital3 because VB ignores case.
    ''' </summary>
    Public Property VarDigital3
        Get
            Return (cVardigital3)
        End Get
        Set(ByVal Value)
            cVardigital3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Like VarDigital3, this reads and writes a field spelled with a lowercase d, which is the
    ''' same identifier.
    ''' </summary>
    Public Property VarDigital4
        Get
            Return (cVardigital4)
        End Get
        Set(ByVal Value)
            cVardigital4 = Value
        End Set
    End Property
    Public Property VarDigital5
        Get
            Return (cVardigital5)
        End Get
        Set(ByVal Value)
            cVardigital5 = Value
        End Set
    End Property
    Public Property VarDigital6
        Get
            Return (cVardigital6)
        End Get
        Set(ByVal Value)
            cVardigital6 = Value
        End Set
    End Property
    Public Property VarDigital7
        Get
            Return (cVardigital7)
        End Get
        Set(ByVal Value)
            cVardigital7 = Value
        End Set
    End Property
    Public Property VarDigital8
        Get
            Return (cVardigital8)
        End Get
        Set(ByVal Value)
            cVardigital8 = Value
        End Set
    End Property
    ''' <summary>
    ''' VarAnalog1 is a String like the digital slots, so a numeric value is kept as text.
    ''' </summary>
    Public Property VarAnalog1
        Get
            Return (cVarAnalog1)
        End Get
        Set(ByVal Value)
            cVarAnalog1 = Value
        End Set
    End Property
    Public Property VarAnalog2
        Get
            Return (cVarAnalog2)
        End Get
        Set(ByVal Value)
            cVarAnalog2 = Value
        End Set
    End Property
    Public Property VarAnalog3
        Get
            Return (cVarAnalog3)
        End Get
        Set(ByVal Value)
            cVarAnalog3 = Value
        End Set
    End Property
    Public Property VarAnalog4
        Get
            Return (cVarAnalog4)
        End Get
        Set(ByVal Value)
            cVarAnalog4 = Value
        End Set
    End Property
    Public Property VarAnalog5
        Get
            Return (cVarAnalog5)
        End Get
        Set(ByVal Value)
            cVarAnalog5 = Value
        End Set
    End Property
    Public Property VarAnalog6
        Get
            Return (cVarAnalog6)
        End Get
        Set(ByVal Value)
            cVarAnalog6 = Value
        End Set
    End Property
    Public Property VarAnalog7
        Get
            Return (cVarAnalog7)
        End Get
        Set(ByVal Value)
            cVarAnalog7 = Value
        End Set
    End Property
    Public Property VarAnalog8
        Get
            Return (cVarAnalog8)
        End Get
        Set(ByVal Value)
            cVarAnalog8 = Value
        End Set
    End Property
    ''' <summary>
    ''' Display name for digital variable 1, stored separately from VarDigital1.
    ''' </summary>
    Public Property VarDigName1
        Get
            Return (cVarDigName1)
        End Get
        Set(ByVal Value)
            ' The display name is independent of the VarDigital1 value, and either can be Nothing.
            cVarDigName1 = Value
        End Set
    End Property
    Public Property VarDigName2
        Get
            Return (cVarDigName2)
        End Get
        Set(ByVal Value)
            cVarDigName2 = Value
        End Set
    End Property
    Public Property VarDigName3
        Get
            Return (cVarDigName3)
        End Get
        Set(ByVal Value)
            cVarDigName3 = Value
        End Set
    End Property
    Public Property VarDigName4
        Get
            Return (cVarDigName4)
        End Get
        Set(ByVal Value)
            cVarDigName4 = Value
        End Set
    End Property
    Public Property VarDigName5
        Get
            Return (cVarDigName5)
        End Get
        Set(ByVal Value)
            cVarDigName5 = Value
        End Set
    End Property
    Public Property VarDigName6
        Get
            Return (cVarDigName6)
        End Get
        Set(ByVal Value)
            cVarDigName6 = Value
        End Set
    End Property
    Public Property VarDigName7
        Get
            Return (cVarDigName7)
        End Get
        Set(ByVal Value)
            cVarDigName7 = Value
        End Set
    End Property
    Public Property VarDigName8
        Get
            Return (cVarDigName8)
        End Get
        Set(ByVal Value)
            cVarDigName8 = Value
        End Set
    End Property
    ''' <summary>
    ''' Display name for analog variable 1, stored separately from VarAnalog1.
    ''' </summary>
    Public Property VarAnlgName1
        Get
            Return (cVarAnlgName1)
        End Get
        Set(ByVal Value)
            ' The display name is independent of the VarAnalog1 value.
            cVarAnlgName1 = Value
        End Set
    End Property
    Public Property VarAnlgName2
        Get
            Return (cVarAnlgName2)
        End Get
        Set(ByVal Value)
            cVarAnlgName2 = Value
        End Set
    End Property
    Public Property VarAnlgName3
        Get
            Return (cVarAnlgName3)
        End Get
        Set(ByVal Value)
            cVarAnlgName3 = Value
        End Set
    End Property
    Public Property VarAnlgName4
        Get
            Return (cVarAnlgName4)
        End Get
        Set(ByVal Value)
            cVarAnlgName4 = Value
        End Set
    End Property
    Public Property VarAnlgName5
        Get
            Return (cVarAnlgName5)
        End Get
        Set(ByVal Value)
            cVarAnlgName5 = Value
        End Set
    End Property
    Public Property VarAnlgName6
        Get
            Return (cVarAnlgName6)
        End Get
        Set(ByVal Value)
            cVarAnlgName6 = Value
        End Set
    End Property
    Public Property VarAnlgName7
        Get
            Return (cVarAnlgName7)
        End Get
        Set(ByVal Value)
            cVarAnlgName7 = Value
        End Set
    End Property
    Public Property VarAnlgName8
        Get
            Return (cVarAnlgName8)
        End Get
        Set(ByVal Value)
            cVarAnlgName8 = Value
        End Set
    End Property
    ''' <summary>
    ''' String field behind an untyped property, Nothing until set.
    ''' </summary>
    Public Property AuditPassword
        Get
            Return (cAuditPassword)
        End Get
        Set(ByVal Value)
            ' The text is stored as given, with no length check.
            cAuditPassword = Value
        End Set
    End Property
    ''' <summary>
    ''' The field is a String, so a check-box state arrives here as text. A later late-bound If test
    ''' converts it back: "True" passes, Nothing fails, and text that is neither Boolean nor numeric
    ''' throws InvalidCastException.
    ''' </summary>
    Public Property AuditEnableCkBx
        Get
            Return (cAuditEnableCkBx)
        End Get
        Set(ByVal Value)
            ' Setting True stores "True" and setting False stores "False", because the field is a
            ' String.
            cAuditEnableCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' AuditCommentCkBx is a String field like AuditEnableCkBx, so a Boolean passed in becomes
    ''' text.
    ''' </summary>
    Public Property AuditCommentCkBx
        Get
            Return (cAuditCommentCkBx)
        End Get
        Set(ByVal Value)
            cAuditCommentCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Boolean field, Nothing storing False.
    ''' </summary>
    Public Property UserPINCkBx
        Get
            Return (cUserPINCkBx)
        End Get
        Set(ByVal Value)
            ' A numeric value is tested against zero before storing.
            cUserPINCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' UserTimeCkBx is a real Boolean, unlike the audit check boxes.
    ''' </summary>
    Public Property UserTimeCkBx
        Get
            Return (cUserTimeCkBx)
        End Get
        Set(ByVal Value)
            cUserTimeCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as text. A numeric day count becomes a string, and nothing here checks that it is
    ''' positive or numeric.
    ''' </summary>
    Public Property UserDays
        Get
            Return (cUserDays)
        End Get
        Set(ByVal Value)
            ' A number passed in is stored as its text, so 30 reads back as "30".
            cUserDays = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean flag, stored separately from the text time on AutoLogoutTime.
    ''' </summary>
    Public Property AutoLogoutCkBx
        Get
            Return (cAutoLogoutCkBx)
        End Get
        Set(ByVal Value)
            ' The flag is stored without reference to AutoLogoutTime.
            cAutoLogoutCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' String field. Neither the unit nor the range of the time is checked here.
    ''' </summary>
    Public Property AutoLogoutTime
        Get
            Return (cAutoLogoutTime)
        End Get
        Set(ByVal Value)
            ' The time is kept as text. Code that needs a number has to parse it and handle
            ' Nothing.
            cAutoLogoutTime = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean field. "0" stores False and "1" stores True.
    ''' </summary>
    Public Property DigitalSigCkBx
        Get
            Return (cDigitalSigCkBx)
        End Get
        Set(ByVal Value)
            ' A value that throws leaves the previous setting in place.
            cDigitalSigCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' String field, Nothing until set. No numeric check is done on assignment.
    ''' </summary>
    Public Property LockOutTime
        Get
            Return (cLockOutTime)
        End Get
        Set(ByVal Value)
            ' The time is stored as text. Nothing stores Nothing.
            cLockOutTime = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean field, False until set.
    ''' </summary>
    Public Property ReAuthenticationCkBx
        Get
            Return (cReAuthenticationCkBx)
        End Get
        Set(ByVal Value)
            ' A numeric value stores True when nonzero.
            cReAuthenticationCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' String field. A numeric list index assigned here is stored as its text form.
    ''' </summary>
    Public Property AutoLoginCmbBx
        Get
            Return (cAutoLoginCmbBx)
        End Get
        Set(ByVal Value)
            ' The value is stored as text, so setting 2 stores "2".
            cAutoLoginCmbBx = Value
        End Set
    End Property
    ''' <summary>
    ''' One main flag per role, each independent. Setting OpMain leaves TechMain and SupMain
    ''' unchanged.
    ''' </summary>
    Public Property OpMain
        Get
            Return (cOpMain)
        End Get
        Set(ByVal Value)
            ' Setting OpMain leaves TechMain and SupMain unchanged.
            cOpMain = Value
        End Set
    End Property
    Public Property TechMain
        Get
            Return (cTechMain)
        End Get
        Set(ByVal Value)
            cTechMain = Value
        End Set
    End Property
    Public Property SupMain
        Get
            Return (cSupMain)
        End Get
        Set(ByVal Value)
            cSupMain = Value
        End Set
    End Property
    ''' <summary>
    ''' The first of a role triple. TechPidSetsBtn and SupPidSetsBtn must be set on their own.
    ''' </summary>
    Public Property OpPidSetsBtn
        Get
            Return (cOpPidSetsBtn)
        End Get
        Set(ByVal Value)
            ' Only the operator flag changes here.
            cOpPidSetsBtn = Value
        End Set
    End Property
    Public Property TechPidSetsBtn
        Get
            Return (cTechPidSetsBtn)
        End Get
        Set(ByVal Value)
            cTechPidSetsBtn = Value
        End Set
    End Property
    Public Property SupPidSetsBtn
        Get
            Return (cSupPidSetsBtn)
        End Get
        Set(ByVal Value)
            cSupPidSetsBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Background colour for the M graph, stored as text.
    ''' </summary>
    Public Property MGraphBackColor
        Get
            Return (cMGraphBackColor)
        End Get
        Set(ByVal Value)
            ' The colour is stored as text.
            cMGraphBackColor = Value
        End Set
    End Property
    ''' <summary>
    ''' MGraphGridColor is independent of MGraphBackColor, so both can hold the same text.
    ''' </summary>
    Public Property MGraphGridColor
        Get
            Return (cMGraphGridColor)
        End Get
        Set(ByVal Value)
            cMGraphGridColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over an Integer field. True stores -1, "5" stores 5, and 2.5 stores 2
    ''' because the conversion rounds half to even.
    ''' </summary>
    Public Property TrendRunCkBx
        Get
            Return (cTrendRunCkBx)
        End Get
        Set(ByVal Value)
            ' Nothing stores 0 and "abc" throws InvalidCastException, leaving the previous value.
            cTrendRunCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike TrendRunCkBx, this one is a real Boolean, so True reads back as True, not -1.
    ''' </summary>
    Public Property BatchRunCkBx
        Get
            Return (cBatchRunCkBx)
        End Get
        Set(ByVal Value)
            ' A numeric value stores True when nonzero.
            cBatchRunCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as a String. A number passed in is turned into text using the current culture's
    ''' format.
    ''' </summary>
    Public Property SampleRateValue
        Get
            Return (cSampleRateValue)
        End Get
        Set(ByVal Value)
            ' Nothing stores Nothing. Code that parses this value has to allow for that.
            cSampleRateValue = Value
        End Set
    End Property
    ''' <summary>
    ''' The minimum is held as text and not compared with YaxisMaxL.
    ''' </summary>
    Public Property YaxisMinL
        Get
            Return (cYaxisMinL)
        End Get
        Set(ByVal Value)
            cYaxisMinL = Value
        End Set
    End Property
    Public Property YaxisMaxL
        Get
            Return (cYaxisMaxL)
        End Get
        Set(ByVal Value)
            cYaxisMaxL = Value
        End Set
    End Property
    Public Property YaxisMinR
        Get
            Return (cYaxisMinR)
        End Get
        Set(ByVal Value)
            cYaxisMinR = Value
        End Set
    End Property
    Public Property YaxisMaxR
        Get
            Return (cYaxisMaxR)
        End Get
        Set(ByVal Value)
            cYaxisMaxR = Value
        End Set
    End Property
    ''' <summary>
    ''' GraphSampleRate is separate from SampleRateValue, and the two can hold different text.
    ''' </summary>
    Public Property GraphSampleRate
        Get
            Return (cGraphSampleRate)
        End Get
        Set(ByVal Value)
            cGraphSampleRate = Value
        End Set
    End Property
    ''' <summary>
    ''' The axis title is text, Nothing until set.
    ''' </summary>
    Public Property AxisTitleL
        Get
            Return (cAxisTitleL)
        End Get
        Set(ByVal Value)
            cAxisTitleL = Value
        End Set
    End Property
    Public Property AxisTitleR
        Get
            Return (cAxisTitleR)
        End Get
        Set(ByVal Value)
            cAxisTitleR = Value
        End Set
    End Property
    ''' <summary>
    ''' Report, view-report and config-report flags are separate, so allowing one does not allow the
    ''' others.
    ''' </summary>
    Public Property OpReportBtn
        Get
            Return (cOpReportBtn)
        End Get
        Set(ByVal Value)
            ' The report flag is set without touching the view-report or config-report flags.
            cOpReportBtn = Value
        End Set
    End Property
    Public Property OpViewReportBtn
        Get
            Return (cOpViewReportBtn)
        End Get
        Set(ByVal Value)
            cOpViewReportBtn = Value
        End Set
    End Property
    Public Property OpConfigReportBtn
        Get
            Return (cOpConfigReportBtn)
        End Get
        Set(ByVal Value)
            cOpConfigReportBtn = Value
        End Set
    End Property
    Public Property TechReportBtn
        Get
            Return (cTechReportBtn)
        End Get
        Set(ByVal Value)
            cTechReportBtn = Value
        End Set
    End Property
    Public Property TechViewReportBtn
        Get
            Return (cTechViewReportBtn)
        End Get
        Set(ByVal Value)
            cTechViewReportBtn = Value
        End Set
    End Property
    Public Property TechConfigReportBtn
        Get
            Return (cTechConfigReportBtn)
        End Get
        Set(ByVal Value)
            cTechConfigReportBtn = Value
        End Set
    End Property
    Public Property SupReportBtn
        Get
            Return (cSupReportBtn)
        End Get
        Set(ByVal Value)
            cSupReportBtn = Value
        End Set
    End Property
    Public Property SupViewReportBtn
        Get
            Return (cSupViewReportBtn)
        End Get
        Set(ByVal Value)
            cSupViewReportBtn = Value
        End Set
    End Property
    Public Property SupConfigReportBtn
        Get
            Return (cSupConfigReportBtn)
        End Get
        Set(ByVal Value)
            cSupConfigReportBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Name for PLC input 1, stored as text and Nothing until set.
    ''' </summary>
    Public Property PLCINName1
        Get
            Return (cPLCINName1)
        End Get
        Set(ByVal Value)
            ' A number passed in becomes text.
            cPLCINName1 = Value
        End Set
    End Property
    Public Property PLCINName2
        Get
            Return (cPLCINName2)
        End Get
        Set(ByVal Value)
            cPLCINName2 = Value
        End Set
    End Property
    Public Property PLCINName3
        Get
            Return (cPLCINName3)
        End Get
        Set(ByVal Value)
            cPLCINName3 = Value
        End Set
    End Property
    Public Property PLCINName4
        Get
            Return (cPLCINName4)
        End Get
        Set(ByVal Value)
            cPLCINName4 = Value
        End Set
    End Property
    Public Property PLCINName5
        Get
            Return (cPLCINName5)
        End Get
        Set(ByVal Value)
            cPLCINName5 = Value
        End Set
    End Property
    Public Property PLCINName6
        Get
            Return (cPLCINName6)
        End Get
        Set(ByVal Value)
            cPLCINName6 = Value
        End Set
    End Property
    Public Property PLCINName7
        Get
            Return (cPLCINName7)
        End Get
        Set(ByVal Value)
            cPLCINName7 = Value
        End Set
    End Property
    Public Property PLCINName8
        Get
            Return (cPLCINName8)
        End Get
        Set(ByVal Value)
            cPLCINName8 = Value
        End Set
    End Property
    Public Property PLCINName9
        Get
            Return (cPLCINName9)
        End Get
        Set(ByVal Value)
            cPLCINName9 = Value
        End Set
    End Property
    Public Property PLCINName10
        Get
            Return (cPLCINName10)
        End Get
        Set(ByVal Value)
            cPLCINName10 = Value
        End Set
    End Property
    Public Property PLCINName11
        Get
            Return (cPLCINName11)
        End Get
        Set(ByVal Value)
            cPLCINName11 = Value
        End Set
    End Property
    ''' <summary>
    ''' PLCINName12 is the last input name slot.
    ''' </summary>
    Public Property PLCINName12
        Get
            Return (cPLCINName12)
        End Get
        Set(ByVal Value)
            cPLCINName12 = Value
        End Set
    End Property
    ''' <summary>
    ''' Off-state name for input 1. It is set separately from PLCINName1, so either can be Nothing
    ''' while the other holds text.
    ''' </summary>
    Public Property PLCINOffName1
        Get
            Return (cPLCINOffName1)
        End Get
        Set(ByVal Value)
            ' The off name is stored separately from the input name.
            cPLCINOffName1 = Value
        End Set
    End Property
    Public Property PLCINOffName2
        Get
            Return (cPLCINOffName2)
        End Get
        Set(ByVal Value)
            cPLCINOffName2 = Value
        End Set
    End Property
    Public Property PLCINOffName3
        Get
            Return (cPLCINOffName3)
        End Get
        Set(ByVal Value)
            cPLCINOffName3 = Value
        End Set
    End Property
    Public Property PLCINOffName4
        Get
            Return (cPLCINOffName4)
        End Get
        Set(ByVal Value)
            cPLCINOffName4 = Value
        End Set
    End Property
    Public Property PLCINOffName5
        Get
            Return (cPLCINOffName5)
        End Get
        Set(ByVal Value)
            cPLCINOffName5 = Value
        End Set
    End Property
    Public Property PLCINOffName6
        Get
            Return (cPLCINOffName6)
        End Get
        Set(ByVal Value)
            cPLCINOffName6 = Value
        End Set
    End Property
    Public Property PLCINOffName7
        Get
            Return (cPLCINOffName7)
        End Get
        Set(ByVal Value)
            cPLCINOffName7 = Value
        End Set
    End Property
    Public Property PLCINOffName8
        Get
            Return (cPLCINOffName8)
        End Get
        Set(ByVal Value)
            cPLCINOffName8 = Value
        End Set
    End Property
    Public Property PLCINOffName9
        Get
            Return (cPLCINOffName9)
        End Get
        Set(ByVal Value)
            cPLCINOffName9 = Value
        End Set
    End Property
    Public Property PLCINOffName10
        Get
            Return (cPLCINOffName10)
        End Get
        Set(ByVal Value)
            cPLCINOffName10 = Value
        End Set
    End Property
    Public Property PLCINOffName11
        Get
            Return (cPLCINOffName11)
        End Get
        Set(ByVal Value)
            cPLCINOffName11 = Value
        End Set
    End Property
    Public Property PLCINOffName12
        Get
            Return (cPLCINOffName12)
        End Get
        Set(ByVal Value)
            cPLCINOffName12 = Value
        End Set
    End Property
    ''' <summary>
    ''' Name for PLC output 1. Outputs stop at 8.
    ''' </summary>
    Public Property PLCOUTName1
        Get
            Return (cPLCOUTName1)
        End Get
        Set(ByVal Value)
            ' A number passed in becomes text.
            cPLCOUTName1 = Value
        End Set
    End Property
    Public Property PLCOUTName2
        Get
            Return (cPLCOUTName2)
        End Get
        Set(ByVal Value)
            cPLCOUTName2 = Value
        End Set
    End Property
    Public Property PLCOUTName3
        Get
            Return (cPLCOUTName3)
        End Get
        Set(ByVal Value)
            cPLCOUTName3 = Value
        End Set
    End Property
    Public Property PLCOUTName4
        Get
            Return (cPLCOUTName4)
        End Get
        Set(ByVal Value)
            cPLCOUTName4 = Value
        End Set
    End Property
    Public Property PLCOUTName5
        Get
            Return (cPLCOUTName5)
        End Get
        Set(ByVal Value)
            cPLCOUTName5 = Value
        End Set
    End Property
    Public Property PLCOUTName6
        Get
            Return (cPLCOUTName6)
        End Get
        Set(ByVal Value)
            cPLCOUTName6 = Value
        End Set
    End Property
    Public Property PLCOUTName7
        Get
            Return (cPLCOUTName7)
        End Get
        Set(ByVal Value)
            cPLCOUTName7 = Value
        End Set
    End Property
    ''' <summary>
    ''' PLCOUTName8 is the last output name slot.
    ''' </summary>
    Public Property PLCOUTName8
        Get
            Return (cPLCOUTName8)
        End Get
        Set(ByVal Value)
            cPLCOUTName8 = Value
        End Set
    End Property
    ''' <summary>
    ''' Off-state name for output 1, independent of PLCOUTName1.
    ''' </summary>
    Public Property PLCOUTOffName1
        Get
            Return (cPLCOUTOffName1)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName1 = Value
        End Set
    End Property
    Public Property PLCOUTOffName2
        Get
            Return (cPLCOUTOffName2)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName2 = Value
        End Set
    End Property
    Public Property PLCOUTOffName3
        Get
            Return (cPLCOUTOffName3)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName3 = Value
        End Set
    End Property
    Public Property PLCOUTOffName4
        Get
            Return (cPLCOUTOffName4)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName4 = Value
        End Set
    End Property
    Public Property PLCOUTOffName5
        Get
            Return (cPLCOUTOffName5)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName5 = Value
        End Set
    End Property
    Public Property PLCOUTOffName6
        Get
            Return (cPLCOUTOffName6)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName6 = Value
        End Set
    End Property
    Public Property PLCOUTOffName7
        Get
            Return (cPLCOUTOffName7)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName7 = Value
        End Set
    End Property
    Public Property PLCOUTOffName8
        Get
            Return (cPLCOUTOffName8)
        End Get
        Set(ByVal Value)
            cPLCOUTOffName8 = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as text with no format check, like MonitorIPAddress.
    ''' </summary>
    Public Property PLCIPAddr
        Get
            Return cPLCIPAddr
        End Get
        Set(ByVal Value)
            ' The address text is stored unchanged, and Nothing stores Nothing.
            cPLCIPAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' Integer field, so values up to 2147483647 are accepted. The monitor network addresses stop
    ''' at 32767.
    ''' </summary>
    Public Property PLCNetworkAddr
        Get
            Return cPLCNetworkAddr
        End Get
        Set(ByVal Value)
            ' 2.5 stores 2 and 3.5 stores 4. A value that throws leaves the old address.
            cPLCNetworkAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Boolean field. The device-in-use flags do not affect one another.
    ''' </summary>
    Public Property F4TUsedCkBx
        Get
            Return cF4TUsedCkBx
        End Get
        Set(ByVal Value)
            ' Setting this flag leaves the other device-in-use flags unchanged.
            cF4TUsedCkBx = Value
        End Set
    End Property
    Public Property F4UsedCkBx
        Get
            Return cF4UsedCkBx
        End Get
        Set(ByVal Value)
            cF4UsedCkBx = Value
        End Set
    End Property
    Public Property PLCUsedCkBx
        Get
            Return cPLCUsedCkBx
        End Get
        Set(ByVal Value)
            cPLCUsedCkBx = Value
        End Set
    End Property
    Public Property VibeUsedCkBx
        Get
            Return cVibeUsedCkBx
        End Get
        Set(ByVal Value)
            cVibeUsedCkBx = Value
        End Set
    End Property
    Public Property D4TUsedCkBx
        Get
            Return cD4TUsedCkBx
        End Get
        Set(ByVal Value)
            cD4TUsedCkBx = Value
        End Set
    End Property
    Public Property PMUsedCkBx
        Get
            Return cPMUsedCkBx
        End Get
        Set(ByVal Value)
            cPMUsedCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' The MAC text is stored unchanged. VibeMACAddr2 to VibeMACAddr4 are separate public fields.
    ''' </summary>
    Public Property VibeMACAddr
        Get
            Return cVibeMACAddr
        End Get
        Set(ByVal Value)
            cVibeMACAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' VibeGpBx is independent of VibeUsedCkBx.
    ''' </summary>
    Public Property VibeGpBx
        Get
            Return cVibeGpBx
        End Get
        Set(ByVal Value)
            cVibeGpBx = Value
        End Set
    End Property
    Public Property D4TGpBx
        Get
            Return cD4TGpBx
        End Get
        Set(ByVal Value)
            cD4TGpBx = Value
        End Set
    End Property
    ''' <summary>
    ''' Pen flag for group 1, slot 1. Nothing stores False, and a non-Boolean string throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property AinPenCkBx11
        Get
            Return cAinPenCkBx11
        End Get
        Set(ByVal Value)
            ' A numeric value is tested against zero before storing.
            cAinPenCkBx11 = Value
        End Set
    End Property
    Public Property AinPenCkBx12
        Get
            Return cAinPenCkBx12
        End Get
        Set(ByVal Value)
            cAinPenCkBx12 = Value
        End Set
    End Property
    Public Property AinPenCkBx13
        Get
            Return cAinPenCkBx13
        End Get
        Set(ByVal Value)
            cAinPenCkBx13 = Value
        End Set
    End Property
    Public Property AinPenCkBx14
        Get
            Return cAinPenCkBx14
        End Get
        Set(ByVal Value)
            cAinPenCkBx14 = Value
        End Set
    End Property
    Public Property AinPenCkBx21
        Get
            Return cAinPenCkBx21
        End Get
        Set(ByVal Value)
            ' AinPenCkBx21 starts group 2.
            cAinPenCkBx21 = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared before AinPenCkBx22, but each property still reads and writes the field with its
    ''' own suffix.
    ''' </summary>
    Public Property AinPenCkBx23
        Get
            Return cAinPenCkBx23
        End Get
        Set(ByVal Value)
            cAinPenCkBx23 = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared after AinPenCkBx23, but it reads and writes cAinPenCkBx22.
    ''' </summary>
    Public Property AinPenCkBx22
        Get
            Return cAinPenCkBx22
        End Get
        Set(ByVal Value)
            cAinPenCkBx22 = Value
        End Set
    End Property
    Public Property AinPenCkBx24
        Get
            Return cAinPenCkBx24
        End Get
        Set(ByVal Value)
            cAinPenCkBx24 = Value
        End Set
    End Property
    Public Property AinPenCkBx31
        Get
            Return cAinPenCkBx31
        End Get
        Set(ByVal Value)
            cAinPenCkBx31 = Value
        End Set
    End Property
    Public Property AinPenCkBx32
        Get
            Return cAinPenCkBx32
        End Get
        Set(ByVal Value)
            cAinPenCkBx32 = Value
        End Set
    End Property
    Public Property AinPenCkBx33
        Get
            Return cAinPenCkBx33
        End Get
        Set(ByVal Value)
            cAinPenCkBx33 = Value
        End Set
    End Property
    Public Property AinPenCkBx34
        Get
            Return cAinPenCkBx34
        End Get
        Set(ByVal Value)
            cAinPenCkBx34 = Value
        End Set
    End Property
    Public Property AinPenCkBx41
        Get
            Return cAinPenCkBx41
        End Get
        Set(ByVal Value)
            cAinPenCkBx41 = Value
        End Set
    End Property
    Public Property AinPenCkBx42
        Get
            Return cAinPenCkBx42
        End Get
        Set(ByVal Value)
            cAinPenCkBx42 = Value
        End Set
    End Property
    Public Property AinPenCkBx43
        Get
            Return cAinPenCkBx43
        End Get
        Set(ByVal Value)
            cAinPenCkBx43 = Value
        End Set
    End Property
    Public Property AinPenCkBx44
        Get
            Return cAinPenCkBx44
        End Get
        Set(ByVal Value)
            cAinPenCkBx44 = Value
        End Set
    End Property
    Public Property AinPenCkBx51
        Get
            Return cAinPenCkBx51
        End Get
        Set(ByVal Value)
            cAinPenCkBx51 = Value
        End Set
    End Property
    Public Property AinPenCkBx52
        Get
            Return cAinPenCkBx52
        End Get
        Set(ByVal Value)
            cAinPenCkBx52 = Value
        End Set
    End Property
    Public Property AinPenCkBx53
        Get
            Return cAinPenCkBx53
        End Get
        Set(ByVal Value)
            cAinPenCkBx53 = Value
        End Set
    End Property
    Public Property AinPenCkBx54
        Get
            Return cAinPenCkBx54
        End Get
        Set(ByVal Value)
            cAinPenCkBx54 = Value
        End Set
    End Property
    Public Property AinPenCkBx61
        Get
            Return cAinPenCkBx61
        End Get
        Set(ByVal Value)
            cAinPenCkBx61 = Value
        End Set
    End Property
    Public Property AinPenCkBx62
        Get
            Return cAinPenCkBx62
        End Get
        Set(ByVal Value)
            cAinPenCkBx62 = Value
        End Set
    End Property
    Public Property AinPenCkBx63
        Get
            Return cAinPenCkBx63
        End Get
        Set(ByVal Value)
            cAinPenCkBx63 = Value
        End Set
    End Property
    ''' <summary>
    ''' AinPenCkBx64 is the last pen flag.
    ''' </summary>
    Public Property AinPenCkBx64
        Get
            Return cAinPenCkBx64
        End Get
        Set(ByVal Value)
            cAinPenCkBx64 = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over an Integer field: "2" stores 2, and text that is not numeric throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property Axis11
        Get
            Return cAxis11
        End Get
        Set(ByVal Value)
            ' 2.5 stores 2 and 3.5 stores 4. True stores -1.
            cAxis11 = Value
        End Set
    End Property
    Public Property Axis12
        Get
            Return cAxis12
        End Get
        Set(ByVal Value)
            cAxis12 = Value
        End Set
    End Property
    Public Property Axis13
        Get
            Return cAxis13
        End Get
        Set(ByVal Value)
            cAxis13 = Value
        End Set
    End Property
    Public Property Axis14
        Get
            Return cAxis14
        End Get
        Set(ByVal Value)
            cAxis14 = Value
        End Set
    End Property
    Public Property Axis21
        Get
            Return cAxis21
        End Get
        Set(ByVal Value)
            cAxis21 = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared before Axis22. The mapping is by name, not by position.
    ''' </summary>
    Public Property Axis23
        Get
            Return cAxis23
        End Get
        Set(ByVal Value)
            cAxis23 = Value
        End Set
    End Property
    ''' <summary>
    ''' Declared after Axis23, but it reaches cAxis22.
    ''' </summary>
    Public Property Axis22
        Get
            Return cAxis22
        End Get
        Set(ByVal Value)
            cAxis22 = Value
        End Set
    End Property
    Public Property Axis24
        Get
            Return cAxis24
        End Get
        Set(ByVal Value)
            cAxis24 = Value
        End Set
    End Property
    Public Property Axis31
        Get
            Return cAxis31
        End Get
        Set(ByVal Value)
            cAxis31 = Value
        End Set
    End Property
    Public Property Axis32
        Get
            Return cAxis32
        End Get
        Set(ByVal Value)
            cAxis32 = Value
        End Set
    End Property
    Public Property Axis33
        Get
            Return cAxis33
        End Get
        Set(ByVal Value)
            cAxis33 = Value
        End Set
    End Property
    Public Property Axis34
        Get
            Return cAxis34
        End Get
        Set(ByVal Value)
            cAxis34 = Value
        End Set
    End Property
    Public Property Axis41
        Get
            Return cAxis41
        End Get
        Set(ByVal Value)
            cAxis41 = Value
        End Set
    End Property
    Public Property Axis42
        Get
            Return cAxis42
        End Get
        Set(ByVal Value)
            cAxis42 = Value
        End Set
    End Property
    Public Property Axis43
        Get
            Return cAxis43
        End Get
        Set(ByVal Value)
            cAxis43 = Value
        End Set
    End Property
    Public Property Axis44
        Get
            Return cAxis44
        End Get
        Set(ByVal Value)
            cAxis44 = Value
        End Set
    End Property
    Public Property Axis51
        Get
            Return cAxis51
        End Get
        Set(ByVal Value)
            cAxis51 = Value
        End Set
    End Property
    Public Property Axis52
        Get
            Return cAxis52
        End Get
        Set(ByVal Value)
            cAxis52 = Value
        End Set
    End Property
    Public Property Axis53
        Get
            Return cAxis53
        End Get
        Set(ByVal Value)
            cAxis53 = Value
        End Set
    End Property
    Public Property Axis54
        Get
            Return cAxis54
        End Get
        Set(ByVal Value)
            cAxis54 = Value
        End Set
    End Property
    Public Property Axis61
        Get
            Return cAxis61
        End Get
        Set(ByVal Value)
            cAxis61 = Value
        End Set
    End Property
    Public Property Axis62
        Get
            Return cAxis62
        End Get
        Set(ByVal Value)
            cAxis62 = Value
        End Set
    End Property
    Public Property Axis63
        Get
            Return cAxis63
        End Get
        Set(ByVal Value)
            cAxis63 = Value
        End Set
    End Property
    Public Property Axis64
        Get
            Return cAxis64
        End Get
        Set(ByVal Value)
            ' Axis64 is the last axis value.
            cAxis64 = Value
        End Set
    End Property
    ''' <summary>
    ''' String field. Turning this text into a font happens outside this class.
    ''' </summary>
    Public Property XAxisFont
        Get
            Return cXAxisFont
        End Get
        Set(ByVal Value)
            ' The font text is stored unchanged.
            cXAxisFont = Value
        End Set
    End Property
    Public Property YAxisFont
        Get
            Return cYAxisFont
        End Get
        Set(ByVal Value)
            cYAxisFont = Value
        End Set
    End Property
    ''' <summary>
    ''' The colour text is stored unchanged and independent of YAxisColor.
    ''' </summary>
    Public Property XAxisColor
        Get
            Return cXAxisColor
        End Get
        Set(ByVal Value)
            cXAxisColor = Value
        End Set
    End Property
    Public Property YAxisColor
        Get
            Return cYAxisColor
        End Get
        Set(ByVal Value)
            cYAxisColor = Value
        End Set
    End Property
    ''' <summary>
    ''' AnnoFont has no M-graph counterpart in this class.
    ''' </summary>
    Public Property AnnoFont
        Get
            Return cAnnoFont
        End Get
        Set(ByVal Value)
            cAnnoFont = Value
        End Set
    End Property
    Public Property AnnoColor
        Get
            Return cAnnoColor
        End Get
        Set(ByVal Value)
            cAnnoColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Held as text like GraphSampleRate. A number passed in is formatted with the current culture.
    ''' </summary>
    Public Property MGraphSampleRate
        Get
            Return cMGraphSampleRate
        End Get
        Set(ByVal Value)
            ' A number passed in is stored as text.
            cMGraphSampleRate = Value
        End Set
    End Property
    ''' <summary>
    ''' MSampleRateValue is independent of SampleRateValue.
    ''' </summary>
    Public Property MSampleRateValue
        Get
            Return cMSampleRateValue
        End Get
        Set(ByVal Value)
            cMSampleRateValue = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as text like YaxisMinL. Nothing relates it to MYaxisMaxL, so a minimum above the
    ''' maximum is stored as given.
    ''' </summary>
    Public Property MYaxisMinL
        Get
            Return cMYaxisMinL
        End Get
        Set(ByVal Value)
            ' The text is stored unchanged.
            cMYaxisMinL = Value
        End Set
    End Property
    Public Property MYaxisMaxL
        Get
            Return cMYaxisMaxL
        End Get
        Set(ByVal Value)
            cMYaxisMaxL = Value
        End Set
    End Property
    Public Property MYaxisMinR
        Get
            Return cMYaxisMinR
        End Get
        Set(ByVal Value)
            cMYaxisMinR = Value
        End Set
    End Property
    Public Property MYaxisMaxR
        Get
            Return cMYaxisMaxR
        End Get
        Set(ByVal Value)
            cMYaxisMaxR = Value
        End Set
    End Property
    ''' <summary>
    ''' Axis titles for the M graph, stored as text and Nothing until set.
    ''' </summary>
    Public Property MAxisTitleL
        Get
            ' MAxisTitleL is independent of AxisTitleL.
            Return cMAxisTitleL
        End Get
        Set(ByVal Value)
            cMAxisTitleL = Value
        End Set
    End Property
    Public Property MAxisTitleR
        Get
            Return cMAxisTitleR
        End Get
        Set(ByVal Value)
            cMAxisTitleR = Value
        End Set
    End Property
    ''' <summary>
    ''' MXAxisFont is independent of XAxisFont.
    ''' </summary>
    Public Property MXAxisFont
        Get
            Return cMXAxisFont
        End Get
        Set(ByVal Value)
            cMXAxisFont = Value
        End Set
    End Property
    Public Property MYAxisFont
        Get
            Return cMYAxisFont
        End Get
        Set(ByVal Value)
            cMYAxisFont = Value
        End Set
    End Property
    Public Property MXAxisColor
        Get
            Return cMXAxisColor
        End Get
        Set(ByVal Value)
            cMXAxisColor = Value
        End Set
    End Property
    Public Property MYAxisColor
        Get
            Return cMYAxisColor
        End Get
        Set(ByVal Value)
            cMYAxisColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Server host as free text, with no format check.
    ''' </summary>
    Public Property RemoteServer
        Get
            Return cRemoteServer
        End Get
        Set(ByVal Value)
            ' The host text is stored unchanged.
            cRemoteServer = Value
        End Set
    End Property
    ''' <summary>
    ''' Integer field behind an untyped property: "8080" stores 8080, and a value past the Integer
    ''' range throws OverflowException.
    ''' </summary>
    Public Property ServerPort
        Get
            Return cServerPort
        End Get
        Set(ByVal Value)
            ' Nothing stores 0. A value that throws leaves the previous port.
            cServerPort = Value
        End Set
    End Property
    ''' <summary>
    ''' Typed As String, with Set written before Get, which has no effect. Conversion of a
    ''' non-string argument happens at the call site.
    ''' </summary>
    Public Property ServerPW() As String
        Set(ByVal Value As String)
            ' The value arrives already typed as String. Nothing stores Nothing.
            cServerPW = Value
        End Set
        Get
            ' Returns the String field directly, without boxing.
            Return cServerPW
        End Get
    End Property
    ''' <summary>
    ''' Typed As String like ServerPW. It reads as Nothing until set.
    ''' </summary>
    Public Property ServerUN() As String
        Set(ByVal Value As String)
            ' The value arrives typed as String.
            cServerUN = Value
        End Set
        Get
            Return cServerUN
        End Get
    End Property
    ''' <summary>
    ''' Untyped property over a Boolean field. Nothing stores False.
    ''' </summary>
    Public Property ServerEnable
        Get
            Return cServerEnable
        End Get
        Set(ByVal Value)
            ' The flag does not depend on RemoteServer or ServerPort.
            cServerEnable = Value
        End Set
    End Property
    ''' <summary>
    ''' The save-graph permission comes as three separate role flags, each False until set.
    ''' </summary>
    Public Property OpSaveGraphBtn
        Get
            ' OpSaveGraphBtn is independent of OpGraphBtn.
            Return cOpSaveGraphBtn
        End Get
        Set(ByVal Value)
            cOpSaveGraphBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechSaveGraphBtn changes only the technician flag.
    ''' </summary>
    Public Property TechSaveGraphBtn
        Get
            Return cTechSaveGraphBtn
        End Get
        Set(ByVal Value)
            cTechSaveGraphBtn = Value
        End Set
    End Property
    Public Property SupSaveGraphBtn
        Get
            Return cSupSaveGraphBtn
        End Get
        Set(ByVal Value)
            cSupSaveGraphBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' View, edit and offline profile flags each come as an Op, Tech and Sup triple, separate from
    ''' the older ProfileBtn flags.
    ''' </summary>
    Public Property OpViewProfileBtn
        Get
            ' Granting view does not grant edit or offline.
            Return cOpViewProfileBtn
        End Get
        Set(ByVal Value)
            cOpViewProfileBtn = Value
        End Set
    End Property
    Public Property TechViewProfileBtn
        Get
            Return cTechViewProfileBtn
        End Get
        Set(ByVal Value)
            cTechViewProfileBtn = Value
        End Set
    End Property
    Public Property SupViewProfileBtn
        Get
            Return cSupViewProfileBtn
        End Get
        Set(ByVal Value)
            cSupViewProfileBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpEditProfileBtn is independent of OpViewProfileBtn.
    ''' </summary>
    Public Property OpEditProfileBtn
        Get
            Return cOpEditProfileBtn
        End Get
        Set(ByVal Value)
            cOpEditProfileBtn = Value
        End Set
    End Property
    Public Property TechEditProfileBtn
        Get
            Return cTechEditProfileBtn
        End Get
        Set(ByVal Value)
            cTechEditProfileBtn = Value
        End Set
    End Property
    Public Property SupEditProfileBtn
        Get
            Return cSupEditProfileBtn
        End Get
        Set(ByVal Value)
            cSupEditProfileBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' One tree-node flag for offline profiles, while the matching button has three role flags
    ''' below.
    ''' </summary>
    Public Property OfflineProfileNode
        Get
            ' OfflineProfileNode is declared here rather than with the other node properties.
            Return cOfflineProfileNode
        End Get
        Set(ByVal Value)
            cOfflineProfileNode = Value
        End Set
    End Property
    Public Property OpOfflineProfileBtn
        Get
            Return cOpOfflineProfileBtn
        End Get
        Set(ByVal Value)
            cOpOfflineProfileBtn = Value
        End Set
    End Property
    Public Property TechOfflineProfileBtn
        Get
            Return cTechOfflineProfileBtn
        End Get
        Set(ByVal Value)
            cTechOfflineProfileBtn = Value
        End Set
    End Property
    Public Property SupOfflineProfileBtn
        Get
            Return cSupOfflineProfileBtn
        End Get
        Set(ByVal Value)
            cSupOfflineProfileBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Op, Tech and Sup add-D4T flags are three separate fields.
    ''' </summary>
    Public Property OpAddD4TBtn
        Get
            ' OpAddD4TBtn is independent of AddD4TNode.
            Return cOpAddD4TBtn
        End Get
        Set(ByVal Value)
            cOpAddD4TBtn = Value
        End Set
    End Property
    Public Property TechAddD4TBtn
        Get
            Return cTechAddD4TBtn
        End Get
        Set(ByVal Value)
            cTechAddD4TBtn = Value
        End Set
    End Property
    Public Property SupAddD4TBtn
        Get
            Return cSupAddD4TBtn
        End Get
        Set(ByVal Value)
            cSupAddD4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpEditD4TBtn is independent of EditD4TNode.
    ''' </summary>
    Public Property OpEditD4TBtn
        Get
            Return cOpEditD4TBtn
        End Get
        Set(ByVal Value)
            cOpEditD4TBtn = Value
        End Set
    End Property
    Public Property TechEditD4TBtn
        Get
            Return cTechEditD4TBtn
        End Get
        Set(ByVal Value)
            cTechEditD4TBtn = Value
        End Set
    End Property
    Public Property SupEditD4TBtn
        Get
            Return cSupEditD4TBtn
        End Get
        Set(ByVal Value)
            cSupEditD4TBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Node flags for D4T editing and adding, each held once for all roles.
    ''' </summary>
    Public Property EditD4TNode
        Get
            ' EditD4TNode is declared before AddD4TNode.
            Return cEditD4TNode
        End Get
        Set(ByVal Value)
            cEditD4TNode = Value
        End Set
    End Property
    Public Property AddD4TNode
        Get
            Return cAddD4TNode
        End Get
        Set(ByVal Value)
            cAddD4TNode = Value
        End Set
    End Property
    ''' <summary>
    ''' FileNode is single, while the file button has three role flags.
    ''' </summary>
    Public Property FileNode
        Get
            Return (cFileNode)
        End Get
        Set(ByVal Value)
            cFileNode = Value
        End Set
    End Property
    ''' <summary>
    ''' OpFileBtn changes only the operator flag.
    ''' </summary>
    Public Property OpFileBtn
        Get
            Return cOpFileBtn
        End Get
        Set(ByVal Value)
            cOpFileBtn = Value
        End Set
    End Property
    Public Property TechFileBtn
        Get
            Return cTechFileBtn
        End Get
        Set(ByVal Value)
            cTechFileBtn = Value
        End Set
    End Property
    Public Property SupFileBtn
        Get
            Return cSupFileBtn
        End Get
        Set(ByVal Value)
            cSupFileBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Op, Tech and Sup open-loop flags are separate fields, each False until set.
    ''' </summary>
    Public Property OpOpenLoopBtn
        Get
            ' OpOpenLoopBtn pairs by name with the technician and supervisor flags.
            Return cOpOpenLoopBtn
        End Get
        Set(ByVal Value)
            cOpOpenLoopBtn = Value
        End Set
    End Property
    Public Property TechOpenLoopBtn
        Get
            Return cTechOpenLoopBtn
        End Get
        Set(ByVal Value)
            cTechOpenLoopBtn = Value
        End Set
    End Property
    Public Property SupOpenLoopBtn
        Get
            Return cSupOpenLoopBtn
        End Get
        Set(ByVal Value)
            cSupOpenLoopBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' The public name is Verison while the field is cVersion. Code that binds to this setting by
    ''' name has to use Verison.
    ''' </summary>
    Public Property Verison
        Get
            Return cVersion
        End Get
        Set(ByVal Value)
            ' A number passed in becomes text, so 2 stores "2".
            cVersion = Value
        End Set
    End Property
    ''' <summary>
    ''' String field for scan input 1, paired by number with ScanInputCkBx1.
    ''' </summary>
    Public Property ScanInput1
        Get
            Return cScanInput1
        End Get
        Set(ByVal Value)
            ' The input text is independent of ScanInputCkBx1.
            cScanInput1 = Value
        End Set
    End Property
    Public Property ScanInput2
        Get
            Return cScanInput2
        End Get
        Set(ByVal Value)
            cScanInput2 = Value
        End Set
    End Property
    Public Property ScanInput3
        Get
            Return cScanInput3
        End Get
        Set(ByVal Value)
            cScanInput3 = Value
        End Set
    End Property

    ''' <summary>
    ''' ScanInput4 is independent of ScanInput3.
    ''' </summary>
    Public Property ScanInput4
        Get
            Return cScanInput4
        End Get
        Set(ByVal Value)
            cScanInput4 = Value
        End Set
    End Property
    Public Property ScanInput5
        Get
            Return cScanInput5
        End Get
        Set(ByVal Value)
            cScanInput5 = Value
        End Set
    End Property

    ''' <summary>
    ''' ScanInput6 is the last slot.
    ''' </summary>
    Public Property ScanInput6
        Get
            Return cScanInput6
        End Get
        Set(ByVal Value)
            cScanInput6 = Value
        End Set
    End Property
    ''' <summary>
    ''' Boolean flag for scan input 1, independent of the ScanInput1 text.
    ''' </summary>
    Public Property ScanInputCkBx1
        Get
            Return cScanInputCkBx1
        End Get
        Set(ByVal Value)
            ' The flag changes without touching ScanInput1.
            cScanInputCkBx1 = Value
        End Set
    End Property
    Public Property ScanInputCkBx2
        Get
            Return cScanInputCkBx2
        End Get
        Set(ByVal Value)
            cScanInputCkBx2 = Value
        End Set
    End Property
    Public Property ScanInputCkBx3
        Get
            Return cScanInputCkBx3
        End Get
        Set(ByVal Value)
            cScanInputCkBx3 = Value
        End Set
    End Property
    Public Property ScanInputCkBx4
        Get
            Return cScanInputCkBx4
        End Get
        Set(ByVal Value)
            cScanInputCkBx4 = Value
        End Set
    End Property
    Public Property ScanInputCkBx5
        Get
            Return cScanInputCkBx5
        End Get
        Set(ByVal Value)
            cScanInputCkBx5 = Value
        End Set
    End Property
    Public Property ScanInputCkBx6
        Get
            Return cScanInputCkBx6
        End Get
        Set(ByVal Value)
            cScanInputCkBx6 = Value
        End Set
    End Property
    ''' <summary>
    ''' String field, Nothing until set, and the text is stored as given.
    ''' </summary>
    Public Property ControlGroup1
        Get
            Return cControlGroup1
        End Get
        Set(ByVal Value)
            ' The text is stored unchanged.
            cControlGroup1 = Value
        End Set
    End Property
    Public Property ControlGroup2
        Get
            Return cControlGroup2
        End Get
        Set(ByVal Value)
            cControlGroup2 = Value
        End Set
    End Property
    Public Property ControlGroup3
        Get
            Return cControlGroup3
        End Get
        Set(ByVal Value)
            cControlGroup3 = Value
        End Set
    End Property
    Public Property ControlGroup4
        Get
            Return cControlGroup4
        End Get
        Set(ByVal Value)
            cControlGroup4 = Value
        End Set
    End Property
    Public Property ControlGroup5
        Get
            Return cControlGroup5
        End Get
        Set(ByVal Value)
            cControlGroup5 = Value
        End Set
    End Property
    Public Property ControlGroup6
        Get
            Return cControlGroup6
        End Get
        Set(ByVal Value)
            cControlGroup6 = Value
        End Set
    End Property
    Public Property ControlGroup7
        Get
            Return cControlGroup7
        End Get
        Set(ByVal Value)
            cControlGroup7 = Value
        End Set
    End Property
    Public Property ControlGroup8
        Get
            Return cControlGroup8
        End Get
        Set(ByVal Value)
            cControlGroup8 = Value
        End Set
    End Property
    Public Property ControlGroup9
        Get
            Return cControlGroup9
        End Get
        Set(ByVal Value)
            cControlGroup9 = Value
        End Set
    End Property
    Public Property ControlGroup10
        Get
            Return cControlGroup10
        End Get
        Set(ByVal Value)
            cControlGroup10 = Value
        End Set
    End Property
    Public Property ControlGroup11
        Get
            Return cControlGroup11
        End Get
        Set(ByVal Value)
            cControlGroup11 = Value
        End Set
    End Property
    Public Property ControlGroup12
        Get
            Return cControlGroup12
        End Get
        Set(ByVal Value)
            cControlGroup12 = Value
        End Set
    End Property
    Public Property ControlGroup13
        Get
            Return cControlGroup13
        End Get
        Set(ByVal Value)
            cControlGroup13 = Value
        End Set
    End Property
    Public Property ControlGroup14
        Get
            Return cControlGroup14
        End Get
        Set(ByVal Value)
            cControlGroup14 = Value
        End Set
    End Property
    Public Property ControlGroup15
        Get
            Return cControlGroup15
        End Get
        Set(ByVal Value)
            cControlGroup15 = Value
        End Set
    End Property
    Public Property ControlGroup16
        Get
            Return cControlGroup16
        End Get
        Set(ByVal Value)
            cControlGroup16 = Value
        End Set
    End Property
    Public Property ControlGroup17
        Get
            Return cControlGroup17
        End Get
        Set(ByVal Value)
            cControlGroup17 = Value
        End Set
    End Property
    Public Property ControlGroup18
        Get
            Return cControlGroup18
        End Get
        Set(ByVal Value)
            cControlGroup18 = Value
        End Set
    End Property
    Public Property ControlGroup19
        Get
            Return cControlGroup19
        End Get
        Set(ByVal Value)
            cControlGroup19 = Value
        End Set
    End Property
    Public Property ControlGroup20
        Get
            Return cControlGroup20
        End Get
        Set(ByVal Value)
            cControlGroup20 = Value
        End Set
    End Property
    Public Property ControlGroup21
        Get
            Return cControlGroup21
        End Get
        Set(ByVal Value)
            cControlGroup21 = Value
        End Set
    End Property
    Public Property ControlGroup22
        Get
            Return cControlGroup22
        End Get
        Set(ByVal Value)
            cControlGroup22 = Value
        End Set
    End Property
    Public Property ControlGroup23
        Get
            Return cControlGroup23
        End Get
        Set(ByVal Value)
            cControlGroup23 = Value
        End Set
    End Property
    Public Property ControlGroup24
        Get
            Return cControlGroup24
        End Get
        Set(ByVal Value)
            cControlGroup24 = Value
        End Set
    End Property
    ''' <summary>
    ''' ControlGroup25 is the last slot.
    ''' </summary>
    Public Property ControlGroup25
        Get
            Return cControlGroup25
        End Get
        Set(ByVal Value)
            cControlGroup25 = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter parameter is spelled value in lower case. VB ignores case, so it behaves like the
    ''' others.
    ''' </summary>
    Public Property ProductMapCkBx
        Get
            Return cProductMapCkBx
        End Get
        Set(ByVal value)
            ' The value converts to Boolean before storing.
            cProductMapCkBx = value
        End Set
    End Property

    ''' <summary>
    ''' ScannerCkBx is independent of the scanner buttons.
    ''' </summary>
    Public Property ScannerCkBx
        Get
            Return cScannerCkBx
        End Get
        Set(ByVal Value)
            cScannerCkBx = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the caller's array reference, not a copy, and the getter hands that same
    ''' reference back. Writing into Product1(i) through the getter therefore changes the stored map
    ''' directly. Assigning Nothing or an array of another length replaces the 25-slot array, and
    ''' after that index 24 is no longer guaranteed to exist. Product2 to Product40 behave the same.
    ''' </summary>
    Public Property Product1() As String()
        Set(ByVal Value() As String)
            ' Assigns the reference, not a copy.
            cProduct1 = Value
        End Set
        Get
            ' Returns the stored array, so changes to its elements show up here.
            Return (cProduct1)
        End Get
    End Property

    ''' <summary>
    ''' Assigning one array to both Product2 and Product3 makes them share it.
    ''' </summary>
    Public Property Product2() As String()
        Set(ByVal Value() As String)
            cProduct2 = Value
        End Set
        Get
            Return (cProduct2)
        End Get
    End Property

    ''' <summary>
    ''' Product3 replaces its reference, not its elements.
    ''' </summary>
    Public Property Product3() As String()
        Set(ByVal Value() As String)
            cProduct3 = Value
        End Set
        Get
            Return (cProduct3)
        End Get
    End Property

    Public Property Product4() As String()
        Set(ByVal Value() As String)
            cProduct4 = Value
        End Set
        Get
            Return (cProduct4)
        End Get
    End Property

    Public Property Product5() As String()
        Set(ByVal Value() As String)
            cProduct5 = Value
        End Set
        Get
            Return (cProduct5)
        End Get
    End Property

    Public Property Product6() As String()
        Set(ByVal Value() As String)
            cProduct6 = Value
        End Set
        Get
            Return (cProduct6)
        End Get
    End Property

    Public Property Product7() As String()
        Set(ByVal Value() As String)
            cProduct7 = Value
        End Set
        Get
            Return (cProduct7)
        End Get
    End Property

    Public Property Product8() As String()
        Set(ByVal Value() As String)
            cProduct8 = Value
        End Set
        Get
            Return (cProduct8)
        End Get
    End Property

    Public Property Product9() As String()
        Set(ByVal Value() As String)
            cProduct9 = Value
        End Set
        Get
            Return (cProduct9)
        End Get
    End Property

    Public Property Product10() As String()
        Set(ByVal Value() As String)
            cProduct10 = Value
        End Set
        Get
            Return (cProduct10)
        End Get
    End Property

    Public Property Product11() As String()
        Set(ByVal Value() As String)
            cProduct11 = Value
        End Set
        Get
            Return (cProduct11)
        End Get
    End Property

    Public Property Product12() As String()
        Set(ByVal Value() As String)
            cProduct12 = Value
        End Set
        Get
            Return (cProduct12)
        End Get
    End Property

    Public Property Product13() As String()
        Set(ByVal Value() As String)
            cProduct13 = Value
        End Set
        Get
            Return (cProduct13)
        End Get
    End Property

    Public Property Product14() As String()
        Set(ByVal Value() As String)
            cProduct14 = Value
        End Set
        Get
            Return (cProduct14)
        End Get
    End Property

    Public Property Product15() As String()
        Set(ByVal Value() As String)
            cProduct15 = Value
        End Set
        Get
            Return (cProduct15)
        End Get
    End Property

    Public Property Product16() As String()
        Set(ByVal Value() As String)
            cProduct16 = Value
        End Set
        Get
            Return (cProduct16)
        End Get
    End Property

    Public Property Product17() As String()
        Set(ByVal Value() As String)
            cProduct17 = Value
        End Set
        Get
            Return (cProduct17)
        End Get
    End Property

    Public Property Product18() As String()
        Set(ByVal Value() As String)
            cProduct18 = Value
        End Set
        Get
            Return (cProduct18)
        End Get
    End Property

    Public Property Product19() As String()
        Set(ByVal Value() As String)
            cProduct19 = Value
        End Set
        Get
            Return (cProduct19)
        End Get
    End Property

    Public Property Product20() As String()
        Set(ByVal Value() As String)
            cProduct20 = Value
        End Set
        Get
            Return (cProduct20)
        End Get
    End Property

    Public Property Product21() As String()
        Set(ByVal Value() As String)
            cProduct21 = Value
        End Set
        Get
            Return (cProduct21)
        End Get
    End Property

    Public Property Product22() As String()
        Set(ByVal Value() As String)
            cProduct22 = Value
        End Set
        Get
            Return (cProduct22)
        End Get
    End Property

    Public Property Product23() As String()
        Set(ByVal Value() As String)
            cProduct23 = Value
        End Set
        Get
            Return (cProduct23)
        End Get
    End Property

    Public Property Product24() As String()
        Set(ByVal Value() As String)
            cProduct24 = Value
        End Set
        Get
            Return (cProduct24)
        End Get
    End Property

    Public Property Product25() As String()
        Set(ByVal Value() As String)
            cProduct25 = Value
        End Set
        Get
            Return (cProduct25)
        End Get
    End Property

    Public Property Product26() As String()
        Set(ByVal Value() As String)
            cProduct26 = Value
        End Set
        Get
            Return (cProduct26)
        End Get
    End Property

    Public Property Product27() As String()
        Set(ByVal Value() As String)
            cProduct27 = Value
        End Set
        Get
            Return (cProduct27)
        End Get
    End Property

    Public Property Product28() As String()
        Set(ByVal Value() As String)
            cProduct28 = Value
        End Set
        Get
            Return (cProduct28)
        End Get
    End Property

    Public Property Product29() As String()
        Set(ByVal Value() As String)
            cProduct29 = Value
        End Set
        Get
            Return (cProduct29)
        End Get
    End Property

    Public Property Product30() As String()
        Set(ByVal Value() As String)
            cProduct30 = Value
        End Set
        Get
            Return (cProduct30)
        End Get
    End Property

    Public Property Product31() As String()
        Set(ByVal Value() As String)
            cProduct31 = Value
        End Set
        Get
            Return (cProduct31)
        End Get
    End Property

    Public Property Product32() As String()
        Set(ByVal Value() As String)
            cProduct32 = Value
        End Set
        Get
            Return (cProduct32)
        End Get
    End Property

    Public Property Product33() As String()
        Set(ByVal Value() As String)
            cProduct33 = Value
        End Set
        Get
            Return (cProduct33)
        End Get
    End Property

    Public Property Product34() As String()
        Set(ByVal Value() As String)
            cProduct34 = Value
        End Set
        Get
            Return (cProduct34)
        End Get
    End Property

    Public Property Product35() As String()
        Set(ByVal Value() As String)
            cProduct35 = Value
        End Set
        Get
            Return (cProduct35)
        End Get
    End Property

    Public Property Product36() As String()
        Set(ByVal Value() As String)
            cProduct36 = Value
        End Set
        Get
            Return (cProduct36)
        End Get
    End Property

    Public Property Product37() As String()
        Set(ByVal Value() As String)
            cProduct37 = Value
        End Set
        Get
            Return (cProduct37)
        End Get
    End Property

    Public Property Product38() As String()
        Set(ByVal Value() As String)
            cProduct38 = Value
        End Set
        Get
            Return (cProduct38)
        End Get
    End Property

    Public Property Product39() As String()
        Set(ByVal Value() As String)
            cProduct39 = Value
        End Set
        Get
            Return (cProduct39)
        End Get
    End Property

    ''' <summary>
    ''' Product40 is the last product property.
    ''' </summary>
    Public Property Product40() As String()
        Set(ByVal Value() As String)
            cProduct40 = Value
        End Set
        Get
            Return (cProduct40)
        End Get
    End Property

    ''' <summary>
    ''' Shares the array reference with the public field cProfileNameArray. Replacing it through
    ''' either route is seen by the other, and so is writing an element.
    ''' </summary>
    Public Property ProfileNameArray() As String()
        Set(ByVal Value() As String)
            ' Also replaces the public field.
            cProfileNameArray = Value
        End Set
        Get
            ' Returns the same array as the field.
            Return (cProfileNameArray)
        End Get
    End Property
    ''' <summary>
    ''' Group, set-group and scan-group node flags are single values with no per-role copies.
    ''' </summary>
    Public Property GroupNode
        Get
            ' GroupNode is a single flag.
            Return (cGroupNode)
        End Get
        Set(ByVal Value)
            cGroupNode = Value
        End Set
    End Property
    ''' <summary>
    ''' SetGroupNode is independent of GroupNode.
    ''' </summary>
    Public Property SetGroupNode
        Get
            Return (cSetGroupNode)
        End Get
        Set(ByVal Value)
            cSetGroupNode = Value
        End Set
    End Property
    ''' <summary>
    ''' ScanGroupNode is independent of ScanNode.
    ''' </summary>
    Public Property ScanGroupNode
        Get
            Return (cScanGroupNode)
        End Get
        Set(ByVal Value)
            cScanGroupNode = Value
        End Set
    End Property

    ''' <summary>
    ''' cPowerOffFlag is also Public, so this property and a direct field write reach the same
    ''' Boolean.
    ''' </summary>
    Public Property PowerOffFlag
        Get
            ' Reads the public field directly.
            Return (cPowerOffFlag)
        End Get
        Set(ByVal Value)
            ' A nonzero number stores True.
            cPowerOffFlag = Value
        End Set
    End Property

    ''' <summary>
    ''' cHideMenuCkBx is Public too, and a direct write bypasses nothing, since this setter only
    ''' assigns.
    ''' </summary>
    Public Property HideMenuCkBx
        Get
            ' Reads the public field.
            Return (cHideMenuCkBx)
        End Get
        Set(ByVal Value)
            ' A value that throws leaves the old flag.
            cHideMenuCkBx = Value
        End Set
    End Property

    ' ********** analog buttons **************
    Public Property OpAnalogBtn
        Get
            ' Untyped property over a Boolean field, with the same conversion rules as the other
            ' button flags.
            Return (cOpAnalogBtn)
        End Get
        Set(ByVal Value)
            ' A value that throws leaves the old flag.
            cOpAnalogBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechAnalogBtn is independent of OpAnalogBtn.
    ''' </summary>
    Public Property TechAnalogBtn
        Get
            Return (cTechAnalogBtn)
        End Get
        Set(ByVal Value)
            cTechAnalogBtn = Value
        End Set
    End Property
    Public Property SupAnalogBtn
        Get
            Return (cSupAnalogBtn)
        End Get
        Set(ByVal Value)
            cSupAnalogBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpBatchInputBtn is independent of OpBatchInfoBtn.
    ''' </summary>
    Public Property OpBatchInputBtn
        Get
            Return (cOpBatchInputBtn)
        End Get
        Set(ByVal Value)
            cOpBatchInputBtn = Value
        End Set
    End Property
    Public Property OpBatchMapBtn
        Get
            Return (cOpBatchMapBtn)
        End Get
        Set(ByVal Value)
            cOpBatchMapBtn = Value
        End Set
    End Property
    Public Property OpBatchSetupBtn
        Get
            Return (cOpBatchSetupBtn)
        End Get
        Set(ByVal Value)
            cOpBatchSetupBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpDiagBtn is a Boolean flag.
    ''' </summary>
    Public Property OpDiagBtn
        Get
            Return (cOpDiagBtn)
        End Get
        Set(ByVal Value)
            cOpDiagBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpFastBtn is a Boolean flag.
    ''' </summary>
    Public Property OpFastBtn
        Get
            Return (cOpFastBtn)
        End Get
        Set(ByVal Value)
            cOpFastBtn = Value
        End Set
    End Property
    Public Property TechBatchInputBtn
        Get
            Return (cTechBatchInputBtn)
        End Get
        Set(ByVal Value)
            cTechBatchInputBtn = Value
        End Set
    End Property
    Public Property TechBatchMapBtn
        Get
            Return (cTechBatchMapBtn)
        End Get
        Set(ByVal Value)
            cTechBatchMapBtn = Value
        End Set
    End Property
    Public Property TechBatchSetupBtn
        Get
            Return (cTechBatchSetupBtn)
        End Get
        Set(ByVal Value)
            cTechBatchSetupBtn = Value
        End Set
    End Property
    Public Property TechDiagBtn
        Get
            Return (cTechDiagBtn)
        End Get
        Set(ByVal Value)
            cTechDiagBtn = Value
        End Set
    End Property
    Public Property TechFastBtn
        Get
            Return (cTechFastBtn)
        End Get
        Set(ByVal Value)
            cTechFastBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupBatchInputBtn changes only the supervisor flag.
    ''' </summary>
    Public Property SupBatchInputBtn
        Get
            Return (cSupBatchInputBtn)
        End Get
        Set(ByVal Value)
            cSupBatchInputBtn = Value
        End Set
    End Property
    Public Property SupBatchMapBtn
        Get
            Return (cSupBatchMapBtn)
        End Get
        Set(ByVal Value)
            cSupBatchMapBtn = Value
        End Set
    End Property
    Public Property SupBatchSetupBtn
        Get
            Return (cSupBatchSetupBtn)
        End Get
        Set(ByVal Value)
            cSupBatchSetupBtn = Value
        End Set
    End Property
    Public Property SupDiagBtn
        Get
            Return (cSupDiagBtn)
        End Get
        Set(ByVal Value)
            cSupDiagBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupFastBtn is the last of this run.
    ''' </summary>
    Public Property SupFastBtn
        Get
            Return (cSupFastBtn)
        End Get
        Set(ByVal Value)
            cSupFastBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' Both this property and its field are Object, so no conversion happens on either side. The
    ''' stored value is whatever the caller passed, Nothing included. A late-bound If test still
    ''' converts it at that point, so "False" reads as unchecked and "abc" throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property OpSettingsBtn
        Get
            ' Returns whatever was stored, including Nothing.
            Return (cOpSettingsBtn)
        End Get
        Set(ByVal Value)
            ' The value is stored with its own type.
            cOpSettingsBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' TechSettingsBtn is Object, like OpSettingsBtn.
    ''' </summary>
    Public Property TechSettingsBtn
        Get
            Return (cTechSettingsBtn)
        End Get
        Set(ByVal Value)
            cTechSettingsBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupSettingsBtn is Object as well.
    ''' </summary>
    Public Property SupSettingsBtn
        Get
            Return (cSupSettingsBtn)
        End Get
        Set(ByVal Value)
            cSupSettingsBtn = Value
        End Set
    End Property

    'email 
    Public Property EmailServerPort
        Get
            ' cEmailServerPort is a String, so this getter returns text even when a number was
            ' stored.
            Return (cEmailServerPort)
        End Get
        Set(ByVal Value)
            ' The field is a String, so a numeric port passed in is stored as its text form and
            ' read back as text.
            cEmailServerPort = Value
        End Set
    End Property
    'email 
    Public Property EmailServerPW
        Get
            ' String field, Nothing until set.
            Return (cEmailServerPW)
        End Get
        Set(ByVal Value)
            ' The password text is stored unchanged.
            cEmailServerPW = Value
        End Set
    End Property
    ''' <summary>
    ''' The text is stored unchanged, with no check.
    ''' </summary>
    Public Property EmailServerSmtp
        Get
            Return (cEmailServerSmtp)
        End Get
        Set(ByVal Value)
            cEmailServerSmtp = Value
        End Set
    End Property
    ''' <summary>
    ''' String field, Nothing until set.
    ''' </summary>
    Public Property EmailServerUser
        Get
            ' Reads the public field.
            Return (cEmailServerUser)
        End Get
        Set(ByVal Value)
            ' The user text is stored unchanged.
            cEmailServerUser = Value
        End Set
    End Property
    ''' <summary>
    ''' String field holding the address text as passed, with no format check here.
    ''' </summary>
    Public Property EmailToAddr
        Get
            ' Reads the public field.
            Return (cEmailToAddr)
        End Get
        Set(ByVal Value)
            cEmailToAddr = Value
        End Set
    End Property
    ''' <summary>
    ''' EmailSubject is stored as text.
    ''' </summary>
    Public Property EmailSubject
        Get
            Return (cEmailSubject)
        End Get
        Set(ByVal Value)
            cEmailSubject = Value
        End Set
    End Property
    ''' <summary>
    ''' Public field wrapped by this property, with both routes sharing storage.
    ''' </summary>
    Public Property EmailAlarm
        Get
            ' Reads the public field.
            Return (cEmailAlarm)
        End Get
        Set(ByVal Value)
            cEmailAlarm = Value
        End Set
    End Property
    ''' <summary>
    ''' EmailProfile is independent of EmailAlarm.
    ''' </summary>
    Public Property EmailProfile
        Get
            Return (cEmailProfile)
        End Get
        Set(ByVal Value)
            cEmailProfile = Value
        End Set
    End Property
    'display scale
    Public Property DisplayScale
        Get
            ' DisplayScale is a Boolean public field, unrelated in type to the Short InputScale.
            Return (cDisplayScale)
        End Get
        Set(ByVal Value)
            ' A nonzero number stores True.
            cDisplayScale = Value
        End Set
    End Property
    'serial number
    Public Property SerialNumber
        Get
            ' Reads the public Integer field cSerialNumber, which code elsewhere can also write
            ' directly.
            Return (cSerialNumber)
        End Get
        Set(ByVal Value)
            ' 7.5 stores 8. Text that is not numeric throws.
            cSerialNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Typed As Integer, unlike most properties here. Any conversion happens at the call site
    ''' rather than inside the setter, and the range reaches past 2 billion, where MonitorBaudrate
    ''' stops at 32767.
    ''' </summary>
    Public Property RuiBaudRate() As Integer
        Get
            ' Returns the Integer directly.
            Return cRuiBaudRate
        End Get
        Set(ByVal Value As Integer)
            ' Stores the Integer as given.
            cRuiBaudRate = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads the public field cSMSAlarm, which can also be written directly without going through
    ''' this setter.
    ''' </summary>
    Public Property SMSAlarm
        Get
            ' Reads the public field.
            Return (cSMSAlarm)
        End Get
        Set(ByVal Value)
            ' A nonzero number stores True.
            cSMSAlarm = Value
        End Set
    End Property
    ''' <summary>
    ''' SMSProfile is independent of SMSAlarm.
    ''' </summary>
    Public Property SMSProfile
        Get
            Return (cSMSProfile)
        End Get
        Set(ByVal Value)
            cSMSProfile = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped property over a Short field: 1.5 stores 2, 2.5 stores 2, and 40000 throws
    ''' OverflowException.
    ''' </summary>
    Public Property InputScale
        Get
            ' Returns the Short boxed.
            Return (cInputScale)
        End Get
        Set(ByVal Value)
            ' Nothing stores 0, and True stores -1.
            cInputScale = Value
        End Set
    End Property
    ''' <summary>
    ''' Soak add, set and general flags each come as an Op, Tech and Sup triple. Every flag is False
    ''' until set.
    ''' </summary>
    Public Property OpSoakAddBtn
        Get
            ' OpSoakAddBtn changes only the operator flag.
            Return (cOpSoakAddBtn)
        End Get
        Set(ByVal Value)
            cOpSoakAddBtn = Value
        End Set
    End Property
    Public Property TechSoakAddBtn
        Get
            Return (cTechSoakAddBtn)
        End Get
        Set(ByVal Value)
            cTechSoakAddBtn = Value
        End Set
    End Property
    Public Property SupSoakAddBtn
        Get
            Return (cSupSoakAddBtn)
        End Get
        Set(ByVal Value)
            cSupSoakAddBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpSoakSetBtn is separate from OpSoakAddBtn.
    ''' </summary>
    Public Property OpSoakSetBtn
        Get
            Return (cOpSoakSetBtn)
        End Get
        Set(ByVal Value)
            cOpSoakSetBtn = Value
        End Set
    End Property
    Public Property TechSoakSetBtn
        Get
            Return (cTechSoakSetBtn)
        End Get
        Set(ByVal Value)
            cTechSoakSetBtn = Value
        End Set
    End Property
    Public Property SupSoakSetBtn
        Get
            Return (cSupSoakSetBtn)
        End Get
        Set(ByVal Value)
            cSupSoakSetBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' OpSoakBtn is separate from the add and set flags.
    ''' </summary>
    Public Property OpSoakBtn
        Get
            Return (cOpSoakBtn)
        End Get
        Set(ByVal Value)
            cOpSoakBtn = Value
        End Set
    End Property
    Public Property TechSoakBtn
        Get
            Return (cTechSoakBtn)
        End Get
        Set(ByVal Value)
            cTechSoakBtn = Value
        End Set
    End Property
    ''' <summary>
    ''' SupSoakBtn is the last property.
    ''' </summary>
    Public Property SupSoakBtn
        Get
            Return (cSupSoakBtn)
        End Get
        Set(ByVal Value)
            cSupSoakBtn = Value
        End Set
    End Property

    ' PLC I/O, event-output and analyzer settings of SystemSetup (shown by UpdatePLC), saved with the rest.
    Public OnTextcolor, OffTextcolor, PLCOnColor, PLCOffColor As String
    ''' <summary>
    ''' Twelve input on-colours numbered 0 to 11, while the input names run 1 to 12. Nothing here
    ''' links the two numberings.
    ''' </summary>
    Public InOnColor0, InOnColor1, InOnColor2, InOnColor3, InOnColor4, InOnColor5, InOnColor6, InOnColor7, InOnColor8, InOnColor9, InOnColor10, InOnColor11 As String
    ''' <summary>
    ''' Twelve input off-colours, also numbered 0 to 11.
    ''' </summary>
    Public InOffColor0, InOffColor1, InOffColor2, InOffColor3, InOffColor4, InOffColor5, InOffColor6, InOffColor7, InOffColor8, InOffColor9, InOffColor10, InOffColor11 As String
    ''' <summary>
    ''' Eight output on-colours numbered 0 to 7, while the output names run 1 to 8.
    ''' </summary>
    Public OutOnColor0, OutOnColor1, OutOnColor2, OutOnColor3, OutOnColor4, OutOnColor5, OutOnColor6, OutOnColor7 As String
    ''' <summary>
    ''' Eight output off-colours numbered 0 to 7.
    ''' </summary>
    Public OutOffColor0, OutOffColor1, OutOffColor2, OutOffColor3, OutOffColor4, OutOffColor5, OutOffColor6, OutOffColor7 As String
    ''' <summary>
    ''' Public Booleans with no property. SettingsCkBx is independent of SettingsNode.
    ''' </summary>
    Public EventOutUsedCkBx, SettingsCkBx As Boolean
    ''' <summary>
    ''' VariableNumber is a String, so a number stored here is text.
    ''' </summary>
    Public EventOutFile, VariableNumber As String
    ''' <summary>
    ''' These flags are separate from cVibeUsedCkBx, which is reached through VibeUsedCkBx.
    ''' </summary>
    Public VibeUsedCkBx2, VibeUsedCkBx3, VibeUsedCkBx4 As Boolean
    ''' <summary>
    ''' These are separate from cVibeMACAddr and have no property.
    ''' </summary>
    Public VibeMACAddr2, VibeMACAddr3, VibeMACAddr4 As String

End Class
