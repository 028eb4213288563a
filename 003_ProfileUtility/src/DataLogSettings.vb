' Stores a flat set of data-logging options in one serializable object that has no behavior beyond
' storage. Each public property reads and writes one private field with the same name plus a
' leading c, and no property touches any other field. The field's declared type decides what the
' stored value becomes. Most fields are Boolean flags with channel numbers in their names, and the
' rest are strings plus one Int16 and one Int32. Nothing here validates, defaults or links one
' option to another, so callers may set and read properties in any order.
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports Profile.Utility.Connector
Imports Profile.Utility.DataExchange

'------------------------------------------------------------------------------------------------------------------------------------------
#Region "Data Log Class"
''' <summary>
''' Serializable marks the type for formatters such as BinaryFormatter, which write the private
''' fields by name and ignore the properties. Renaming, retyping or removing a c-prefixed field
''' therefore changes the shape a deserializer expects, while reordering or renaming properties does
''' not. No constructor is declared, so a new instance starts with Booleans False, strings Nothing
''' and the two numeric fields 0.
''' </summary>
<Serializable()>
Public Class DataLogSettings
    ''' <summary>
    ''' With no As clause, the property and its setter argument are typed Object, which compiles
    ''' only under Option Strict Off. Get boxes the Boolean field. Set converts at run time: True,
    ''' the string "True" or any nonzero number store True; 0, "False" or Nothing store False; a
    ''' string such as "yes" throws InvalidCastException.
    ''' </summary>
    Public Property AlarmStatCkBx1
        Get
            Return cAlarmStatCkBx1
        End Get
        Set(ByVal value)
            cAlarmStatCkBx1 = value
        End Set
    End Property
    ''' <summary>
    ''' Alarm flags come in triples of status, high and low per channel number. Each is independent
    ''' storage, so setting this high flag leaves the status and low flags of channel 1 as they
    ''' were.
    ''' </summary>
    Public Property AlarmHighCkBx1
        Get
            Return cAlarmHighCkBx1
        End Get
        Set(ByVal value)
            cAlarmHighCkBx1 = value
        End Set
    End Property
    Public Property AlarmLowCkBx1
        Get
            Return cAlarmLowCkBx1
        End Get
        Set(ByVal value)
            cAlarmLowCkBx1 = value
        End Set
    End Property
    ''' <summary>
    ''' Channel 2 repeats the channel 1 triple. Only the trailing digit ties a property to its
    ''' channel, so any code that builds these names as "AlarmStatCkBx" &amp; n finds a property
    ''' only for n from 1 to 8.
    ''' </summary>
    Public Property AlarmStatCkBx2
        Get
            Return cAlarmStatCkBx2
        End Get
        Set(ByVal value)
            cAlarmStatCkBx2 = value
        End Set
    End Property
    Public Property AlarmHighCkBx2
        Get
            Return cAlarmHighCkBx2
        End Get
        Set(ByVal value)
            cAlarmHighCkBx2 = value
        End Set
    End Property
    Public Property AlarmLowCkBx2
        Get
            Return cAlarmLowCkBx2
        End Get
        Set(ByVal value)
            cAlarmLowCkBx2 = value
        End Set
    End Property
    Public Property AlarmStatCkBx3
        Get
            Return cAlarmStatCkBx3
        End Get
        Set(ByVal value)
            cAlarmStatCkBx3 = value
        End Set
    End Property
    Public Property AlarmHighCkBx3
        Get
            Return cAlarmHighCkBx3
        End Get
        Set(ByVal value)
            cAlarmHighCkBx3 = value
        End Set
    End Property
    Public Property AlarmLowCkBx3
        Get
            Return cAlarmLowCkBx3
        End Get
        Set(ByVal value)
            cAlarmLowCkBx3 = value
        End Set
    End Property
    Public Property AlarmStatCkBx4
        Get
            Return cAlarmStatCkBx4
        End Get
        Set(ByVal value)
            cAlarmStatCkBx4 = value
        End Set
    End Property
    Public Property AlarmHighCkBx4
        Get
            Return cAlarmHighCkBx4
        End Get
        Set(ByVal value)
            cAlarmHighCkBx4 = value
        End Set
    End Property
    Public Property AlarmLowCkBx4
        Get
            Return cAlarmLowCkBx4
        End Get
        Set(ByVal value)
            cAlarmLowCkBx4 = value
        End Set
    End Property
    ''' <summary>
    ''' Channel 5 follows the same pattern. Because Get returns Object, writing If
    ''' settings.AlarmStatCkBx5 Then relies on a late-bound conversion back to Boolean each time it
    ''' is read.
    ''' </summary>
    Public Property AlarmStatCkBx5
        Get
            Return cAlarmStatCkBx5
        End Get
        Set(ByVal value)
            cAlarmStatCkBx5 = value
        End Set
    End Property
    Public Property AlarmHighCkBx5
        Get
            Return cAlarmHighCkBx5
        End Get
        Set(ByVal value)
            cAlarmHighCkBx5 = value
        End Set
    End Property
    Public Property AlarmLowCkBx5
        Get
            Return cAlarmLowCkBx5
        End Get
        Set(ByVal value)
            cAlarmLowCkBx5 = value
        End Set
    End Property
    Public Property AlarmStatCkBx6
        Get
            Return cAlarmStatCkBx6
        End Get
        Set(ByVal value)
            cAlarmStatCkBx6 = value
        End Set
    End Property
    Public Property AlarmHighCkBx6
        Get
            Return cAlarmHighCkBx6
        End Get
        Set(ByVal value)
            cAlarmHighCkBx6 = value
        End Set
    End Property
    Public Property AlarmLowCkBx6
        Get
            Return cAlarmLowCkBx6
        End Get
        Set(ByVal value)
            cAlarmLowCkBx6 = value
        End Set
    End Property
    Public Property AlarmStatCkBx7
        Get
            Return cAlarmStatCkBx7
        End Get
        Set(ByVal value)
            cAlarmStatCkBx7 = value
        End Set
    End Property
    Public Property AlarmHighCkBx7
        Get
            Return cAlarmHighCkBx7
        End Get
        Set(ByVal value)
            cAlarmHighCkBx7 = value
        End Set
    End Property
    Public Property AlarmLowCkBx7
        Get
            Return cAlarmLowCkBx7
        End Get
        Set(ByVal value)
            cAlarmLowCkBx7 = value
        End Set
    End Property
    ''' <summary>
    ''' Channel 8 is the last alarm triple, so there are 24 alarm flags. A ninth channel would need
    ''' three new properties and three new fields. Data saved by BinaryFormatter before such a
    ''' change lacks those fields unless the new fields are marked OptionalField.
    ''' </summary>
    Public Property AlarmStatCkBx8
        Get
            Return cAlarmStatCkBx8
        End Get
        Set(ByVal value)
            cAlarmStatCkBx8 = value
        End Set
    End Property
    Public Property AlarmHighCkBx8
        Get
            Return cAlarmHighCkBx8
        End Get
        Set(ByVal value)
            cAlarmHighCkBx8 = value
        End Set
    End Property
    Public Property AlarmLowCkBx8
        Get
            Return cAlarmLowCkBx8
        End Get
        Set(ByVal value)
            cAlarmLowCkBx8 = value
        End Set
    End Property
    ''' <summary>
    ''' Event output flags run 1 to 8, one Boolean each. They share channel numbers with the alarm
    ''' triples, but nothing here links the two, so keeping them consistent is the caller's job.
    ''' </summary>
    Public Property EventOutCkBx1
        Get
            Return cEventOutCkBx1
        End Get
        Set(ByVal value)
            cEventOutCkBx1 = value
        End Set
    End Property
    Public Property EventOutCkBx2
        Get
            Return cEventOutCkBx2
        End Get
        Set(ByVal value)
            cEventOutCkBx2 = value
        End Set
    End Property
    Public Property EventOutCkBx3
        Get
            Return cEventOutCkBx3
        End Get
        Set(ByVal value)
            cEventOutCkBx3 = value
        End Set
    End Property
    Public Property EventOutCkBx4
        Get
            Return cEventOutCkBx4
        End Get
        Set(ByVal value)
            cEventOutCkBx4 = value
        End Set
    End Property
    Public Property EventOutCkBx5
        Get
            Return cEventOutCkBx5
        End Get
        Set(ByVal value)
            cEventOutCkBx5 = value
        End Set
    End Property
    Public Property EventOutCkBx6
        Get
            Return cEventOutCkBx6
        End Get
        Set(ByVal value)
            cEventOutCkBx6 = value
        End Set
    End Property
    Public Property EventOutCkBx7
        Get
            Return cEventOutCkBx7
        End Get
        Set(ByVal value)
            cEventOutCkBx7 = value
        End Set
    End Property
    Public Property EventOutCkBx8
        Get
            Return cEventOutCkBx8
        End Get
        Set(ByVal value)
            cEventOutCkBx8 = value
        End Set
    End Property
    ''' <summary>
    ''' Input flags use the same 1 to 8 numbering. Assigning the Object result to a Boolean variable
    ''' keeps the conversion in one visible place instead of at every use.
    ''' </summary>
    Public Property InputCkBx1
        Get
            Return cInputCkBx1
        End Get
        Set(ByVal value)
            cInputCkBx1 = value
        End Set
    End Property
    Public Property InputCkBx2
        Get
            Return cInputCkBx2
        End Get
        Set(ByVal value)
            cInputCkBx2 = value
        End Set
    End Property
    Public Property InputCkBx3
        Get
            Return cInputCkBx3
        End Get
        Set(ByVal value)
            cInputCkBx3 = value
        End Set
    End Property
    Public Property InputCkBx4
        Get
            Return cInputCkBx4
        End Get
        Set(ByVal value)
            cInputCkBx4 = value
        End Set
    End Property
    Public Property InputCkBx5
        Get
            Return cInputCkBx5
        End Get
        Set(ByVal value)
            cInputCkBx5 = value
        End Set
    End Property
    Public Property InputCkBx6
        Get
            Return cInputCkBx6
        End Get
        Set(ByVal value)
            cInputCkBx6 = value
        End Set
    End Property
    Public Property InputCkBx7
        Get
            Return cInputCkBx7
        End Get
        Set(ByVal value)
            cInputCkBx7 = value
        End Set
    End Property
    Public Property InputCkBx8
        Get
            Return cInputCkBx8
        End Get
        Set(ByVal value)
            cInputCkBx8 = value
        End Set
    End Property
    ''' <summary>
    ''' AIn flags carry two digits: the first runs 1 to 6 and the second 1 to 4, giving 24 flags,
    ''' e.g. AInCkBx23 has first digit 2 and second digit 3. Properties for first digits 1 to 4 are
    ''' declared here, and those for 5 and 6 come later, after the ExtraValue properties.
    ''' </summary>
    Public Property AInCkBx11
        Get
            Return cAInCkBx11
        End Get
        Set(ByVal value)
            cAInCkBx11 = value
        End Set
    End Property
    Public Property AInCkBx12
        Get
            Return cAInCkBx12
        End Get
        Set(ByVal value)
            cAInCkBx12 = value
        End Set
    End Property
    Public Property AInCkBx13
        Get
            Return cAInCkBx13
        End Get
        Set(ByVal value)
            cAInCkBx13 = value
        End Set
    End Property
    Public Property AInCkBx14
        Get
            Return cAInCkBx14
        End Get
        Set(ByVal value)
            cAInCkBx14 = value
        End Set
    End Property
    ''' <summary>
    ''' As with every property here, the setter raises no change notification, so a data-bound view
    ''' is not told when code changes this value.
    ''' </summary>
    Public Property AInCkBx21
        Get
            Return cAInCkBx21
        End Get
        Set(ByVal value)
            cAInCkBx21 = value
        End Set
    End Property
    Public Property AInCkBx22
        Get
            Return cAInCkBx22
        End Get
        Set(ByVal value)
            cAInCkBx22 = value
        End Set
    End Property
    Public Property AInCkBx23
        Get
            Return cAInCkBx23
        End Get
        Set(ByVal value)
            cAInCkBx23 = value
        End Set
    End Property
    Public Property AInCkBx24
        Get
            Return cAInCkBx24
        End Get
        Set(ByVal value)
            cAInCkBx24 = value
        End Set
    End Property
    Public Property AInCkBx31
        Get
            Return cAInCkBx31
        End Get
        Set(ByVal value)
            cAInCkBx31 = value
        End Set
    End Property
    Public Property AInCkBx32
        Get
            Return cAInCkBx32
        End Get
        Set(ByVal value)
            cAInCkBx32 = value
        End Set
    End Property
    Public Property AInCkBx33
        Get
            Return cAInCkBx33
        End Get
        Set(ByVal value)
            cAInCkBx33 = value
        End Set
    End Property
    Public Property AInCkBx34
        Get
            Return cAInCkBx34
        End Get
        Set(ByVal value)
            cAInCkBx34 = value
        End Set
    End Property
    ''' <summary>
    ''' This 4x block ends the first run of AIn properties, so a search for AInCkBx5x or AInCkBx6x
    ''' must look past the ExtraValue section.
    ''' </summary>
    Public Property AInCkBx41
        Get
            Return cAInCkBx41
        End Get
        Set(ByVal value)
            cAInCkBx41 = value
        End Set
    End Property
    Public Property AInCkBx42
        Get
            Return cAInCkBx42
        End Get
        Set(ByVal value)
            cAInCkBx42 = value
        End Set
    End Property
    Public Property AInCkBx43
        Get
            Return cAInCkBx43
        End Get
        Set(ByVal value)
            cAInCkBx43 = value
        End Set
    End Property
    Public Property AInCkBx44
        Get
            Return cAInCkBx44
        End Get
        Set(ByVal value)
            cAInCkBx44 = value
        End Set
    End Property
    ''' <summary>
    ''' Limit flags form two sets of four (status, high, low and PV) numbered 1 and 2. Unlike the
    ''' alarm triples, each set has a fourth PV flag.
    ''' </summary>
    Public Property LimitStatusCkBx1
        Get
            Return cLimitStatusCkBx1
        End Get
        Set(ByVal value)
            cLimitStatusCkBx1 = value
        End Set
    End Property
    Public Property LimitHighCkBx1
        Get
            Return cLimitHighCkBx1
        End Get
        Set(ByVal value)
            cLimitHighCkBx1 = value
        End Set
    End Property
    Public Property LimitLowCkBx1
        Get
            Return cLimitLowCkBx1
        End Get
        Set(ByVal value)
            cLimitLowCkBx1 = value
        End Set
    End Property
    ''' <summary>
    ''' LimitPVCkBx1 closes set 1, and set 2 repeats the same four names with suffix 2. No limit
    ''' properties exist for numbers above 2.
    ''' </summary>
    Public Property LimitPVCkBx1
        Get
            Return cLimitPVCkBx1
        End Get
        Set(ByVal value)
            cLimitPVCkBx1 = value
        End Set
    End Property
    Public Property LimitStatusCkBx2
        Get
            Return cLimitStatusCkBx2
        End Get
        Set(ByVal value)
            cLimitStatusCkBx2 = value
        End Set
    End Property
    Public Property LimitHighCkBx2
        Get
            Return cLimitHighCkBx2
        End Get
        Set(ByVal value)
            cLimitHighCkBx2 = value
        End Set
    End Property
    Public Property LimitLowCkBx2
        Get
            Return cLimitLowCkBx2
        End Get
        Set(ByVal value)
            cLimitLowCkBx2 = value
        End Set
    End Property
    Public Property LimitPVCkBx2
        Get
            Return cLimitPVCkBx2
        End Get
        Set(ByVal value)
            cLimitPVCkBx2 = value
        End Set
    End Property
    ''' <summary>
    ''' Zone and current setpoint flags come as one pair per number: pairs 1 and 2 are declared
    ''' here, and pairs 3 and 4 come after the step, target and zone flags below.
    ''' </summary>
    Public Property ZoneSPCkBx1
        Get
            Return cZoneSPCkBx1
        End Get
        Set(ByVal value)
            cZoneSPCkBx1 = value
        End Set
    End Property
    Public Property CurSPCkBx1
        Get
            Return cCurSPCkBx1
        End Get
        Set(ByVal value)
            cCurSPCkBx1 = value
        End Set
    End Property
    Public Property ZoneSPCkBx2
        Get
            Return cZoneSPCkBx2
        End Get
        Set(ByVal value)
            cZoneSPCkBx2 = value
        End Set
    End Property
    Public Property CurSPCkBx2
        Get
            Return cCurSPCkBx2
        End Get
        Set(ByVal value)
            cCurSPCkBx2 = value
        End Set
    End Property
    ''' <summary>
    ''' Step number, step type and profile status have no channel suffix, so each instance has
    ''' exactly one of each.
    ''' </summary>
    Public Property StepNumCkBx
        Get
            Return cStepNumCkBx
        End Get
        Set(ByVal value)
            cStepNumCkBx = value
        End Set
    End Property
    Public Property StepTypeCkBx
        Get
            Return cStepTypeCkBx
        End Get
        Set(ByVal value)
            cStepTypeCkBx = value
        End Set
    End Property
    Public Property ProfileStatusCkBx
        Get
            Return cProfileStatusCkBx
        End Get
        Set(ByVal value)
            cProfileStatusCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' TargetSPCkBx and CurrentSPCkBx have no suffix, while their later siblings end in 2, 3 and 4.
    ''' Code that loops over numbers 1 to 4 must treat the first name as a special case.
    ''' </summary>
    Public Property TargetSPCkBx
        Get
            Return cTargetSPCkBx
        End Get
        Set(ByVal value)
            cTargetSPCkBx = value
        End Set
    End Property
    Public Property CurrentSPCkBx
        Get
            Return cCurrentSPCkBx
        End Get
        Set(ByVal value)
            cCurrentSPCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' Zones 1 and 2 each have inner, outer, heat and cool flags. Zones 3 and 4 have inner, heat
    ''' and cool but no outer property, so looking up ZoneOuterCkBx3 by name finds nothing.
    ''' </summary>
    Public Property ZoneInnerCkBx1
        Get
            Return cZoneInnerCkBx1
        End Get
        Set(ByVal value)
            cZoneInnerCkBx1 = value
        End Set
    End Property
    Public Property ZoneOuterCkBx1
        Get
            Return cZoneOuterCkBx1
        End Get
        Set(ByVal value)
            cZoneOuterCkBx1 = value
        End Set
    End Property
    Public Property ZoneHeatCkBx1
        Get
            Return cZoneHeatCkBx1
        End Get
        Set(ByVal value)
            cZoneHeatCkBx1 = value
        End Set
    End Property
    Public Property ZoneCoolCkBx1
        Get
            Return cZoneCoolCkBx1
        End Get
        Set(ByVal value)
            cZoneCoolCkBx1 = value
        End Set
    End Property
    ''' <summary>
    ''' TargetSPCkBx2 and CurrentSPCkBx2 are separate from ZoneSPCkBx2 and CurSPCkBx2 above, so
    ''' setting one pair does not update the other.
    ''' </summary>
    Public Property TargetSPCkBx2
        Get
            Return cTargetSPCkBx2
        End Get
        Set(ByVal value)
            cTargetSPCkBx2 = value
        End Set
    End Property
    Public Property CurrentSPCkBx2
        Get
            Return cCurrentSPCkBx2
        End Get
        Set(ByVal value)
            cCurrentSPCkBx2 = value
        End Set
    End Property
    Public Property ZoneInnerCkBx2
        Get
            Return cZoneInnerCkBx2
        End Get
        Set(ByVal value)
            cZoneInnerCkBx2 = value
        End Set
    End Property
    Public Property ZoneOuterCkBx2
        Get
            Return cZoneOuterCkBx2
        End Get
        Set(ByVal value)
            cZoneOuterCkBx2 = value
        End Set
    End Property
    Public Property ZoneHeatCkBx2
        Get
            Return cZoneHeatCkBx2
        End Get
        Set(ByVal value)
            cZoneHeatCkBx2 = value
        End Set
    End Property
    Public Property ZoneCoolCkBx2
        Get
            Return cZoneCoolCkBx2
        End Get
        Set(ByVal value)
            cZoneCoolCkBx2 = value
        End Set
    End Property
    ''' <summary>
    ''' Zone 3 pairs ZoneSPCkBx3 with CurSPCkBx3 here, while TargetSPCkBx3 and CurrentSPCkBx3 are
    ''' declared near the end of the class. All four are distinct fields.
    ''' </summary>
    Public Property ZoneSPCkBx3
        Get
            Return cZoneSPCkBx3
        End Get
        Set(ByVal value)
            cZoneSPCkBx3 = value
        End Set
    End Property
    Public Property CurSPCkBx3
        Get
            Return cCurSPCkBx3
        End Get
        Set(ByVal value)
            cCurSPCkBx3 = value
        End Set
    End Property
    Public Property ZoneInnerCkBx3
        Get
            Return cZoneInnerCkBx3
        End Get
        Set(ByVal value)
            cZoneInnerCkBx3 = value
        End Set
    End Property
    Public Property ZoneHeatCkBx3
        Get
            Return cZoneHeatCkBx3
        End Get
        Set(ByVal value)
            cZoneHeatCkBx3 = value
        End Set
    End Property
    Public Property ZoneCoolCkBx3
        Get
            Return cZoneCoolCkBx3
        End Get
        Set(ByVal value)
            cZoneCoolCkBx3 = value
        End Set
    End Property
    ''' <summary>
    ''' Zone 4 mirrors zone 3 exactly: setpoint, current setpoint, inner, heat and cool, with no
    ''' outer flag.
    ''' </summary>
    Public Property ZoneSPCkBx4
        Get
            Return cZoneSPCkBx4
        End Get
        Set(ByVal value)
            cZoneSPCkBx4 = value
        End Set
    End Property
    Public Property CurSPCkBx4
        Get
            Return cCurSPCkBx4
        End Get
        Set(ByVal value)
            cCurSPCkBx4 = value
        End Set
    End Property
    Public Property ZoneInnerCkBx4
        Get
            Return cZoneInnerCkBx4
        End Get
        Set(ByVal value)
            cZoneInnerCkBx4 = value
        End Set
    End Property
    Public Property ZoneHeatCkBx4
        Get
            Return cZoneHeatCkBx4
        End Get
        Set(ByVal value)
            cZoneHeatCkBx4 = value
        End Set
    End Property
    Public Property ZoneCoolCkBx4
        Get
            Return cZoneCoolCkBx4
        End Get
        Set(ByVal value)
            cZoneCoolCkBx4 = value
        End Set
    End Property
    ''' <summary>
    ''' DataLogProfCkBx, PrintProfCkBx and UserNameCkBx are single unnumbered Boolean options, each
    ''' independent of the others.
    ''' </summary>
    Public Property DataLogProfCkBx
        Get
            Return cDataLogProfCkBx
        End Get
        Set(ByVal value)
            cDataLogProfCkBx = value
        End Set
    End Property
    Public Property PrintProfCkBx
        Get
            Return cPrintProfCkBx
        End Get
        Set(ByVal value)
            cPrintProfCkBx = value
        End Set
    End Property
    Public Property UserNameCkBx
        Get
            Return cUserNameCkBx
        End Get
        Set(ByVal value)
            cUserNameCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' This is the only Int16-backed property. Set rounds fractions to the nearest even integer on
    ''' ties (2.5 stores 2, 3.5 stores 4), accepts a numeric string such as "1", stores 0 for
    ''' Nothing, and throws OverflowException outside -32768 to 32767, e.g. for 40000.
    ''' </summary>
    Public Property UnitsCmboBx
        Get
            Return cUnitsCmboBx
        End Get
        Set(ByVal value)
            cUnitsCmboBx = value
        End Set
    End Property
    ''' <summary>
    ''' LogIntervalValue is kept as a String, so no range or number check happens on assignment. A
    ''' number assigned is stored as its text (5 becomes "5"), and parsing it is left to whatever
    ''' reads it.
    ''' </summary>
    Public Property LogIntervalValue
        Get
            Return cLogIntervalValue
        End Get
        Set(ByVal value)
            cLogIntervalValue = value
        End Set
    End Property
    ''' <summary>
    ''' DataFileFolderPath stores the text exactly as given and is Nothing until set. The class
    ''' neither checks that the folder exists nor adds a trailing separator.
    ''' </summary>
    Public Property DataFileFolderPath
        Get
            Return cDataFileFolderPath
        End Get
        Set(ByVal value)
            cDataFileFolderPath = value
        End Set
    End Property
    Public Property PromptUserCkBx
        Get
            Return cPromptUserCkBx
        End Get
        Set(ByVal value)
            cPromptUserCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' FTPChkBx, UserValueChkBx and PowerOnChkBx end in ChkBx, while most flags end in CkBx. The
    ''' exact spelling is part of both the property and the field name, so it must be kept wherever
    ''' these are referred to by name.
    ''' </summary>
    Public Property FTPChkBx
        Get
            Return cFTPChkBx
        End Get
        Set(ByVal value)
            cFTPChkBx = value
        End Set
    End Property
    Public Property UserValueChkBx
        Get
            Return cUserValueChkBx
        End Get
        Set(ByVal value)
            cUserValueChkBx = value
        End Set
    End Property
    ''' <summary>
    ''' UserValueTxBx is the String companion of the UserValueChkBx flag. The two are stored
    ''' independently, so the text survives even while the flag is False.
    ''' </summary>
    Public Property UserValueTxBx
        Get
            Return cUserValueTxBx
        End Get
        Set(ByVal value)
            cUserValueTxBx = value
        End Set
    End Property
    Public Property PowerOnChkBx
        Get
            Return cPowerOnChkBx
        End Get
        Set(ByVal value)
            cPowerOnChkBx = value
        End Set
    End Property
    ''' <summary>
    ''' EncryptCkBx only records a Boolean; no encryption happens in this class.
    ''' </summary>
    Public Property EncryptCkBx
        Get
            Return cEncryptCkBx
        End Get
        Set(ByVal value)
            cEncryptCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' BackUpFile is String-backed, while BackUpCkBx right after it is the Boolean. Assigning True
    ''' to BackUpFile by mistake would store the text "True" rather than failing.
    ''' </summary>
    Public Property BackUpFile
        Get
            Return cBackUpFile
        End Get
        Set(ByVal value)
            cBackUpFile = value
        End Set
    End Property
    Public Property BackUpCkBx
        Get
            Return cBackUpCkBx
        End Get
        Set(ByVal value)
            cBackUpCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' PermissionCkBx and ActiveProfileCkBx are plain Boolean flags with the same conversion rules
    ''' as the alarm flags.
    ''' </summary>
    Public Property PermissionCkBx
        Get
            Return cPermissionCkBx
        End Get
        Set(ByVal value)
            cPermissionCkBx = value
        End Set
    End Property
    Public Property ActiveProfileCkBx
        Get
            Return cActiveProfileCkBx
        End Get
        Set(ByVal value)
            cActiveProfileCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' Despite the CkBx suffix, the four tolerance properties store Strings: a Boolean True becomes
    ''' "True" and the number 5 becomes "5". Reading one back gives text that the reader must parse.
    ''' </summary>
    Public Property HighTolCkBx1
        Get
            Return cHighTolCkBx1
        End Get
        Set(ByVal value)
            cHighTolCkBx1 = value
        End Set
    End Property
    Public Property LowTolCkBx1
        Get
            Return cLowTolCkBx1
        End Get
        Set(ByVal value)
            cLowTolCkBx1 = value
        End Set
    End Property
    Public Property HighTolCkBx2
        Get
            Return cHighTolCkBx2
        End Get
        Set(ByVal value)
            cHighTolCkBx2 = value
        End Set
    End Property
    Public Property LowTolCkBx2
        Get
            Return cLowTolCkBx2
        End Get
        Set(ByVal value)
            cLowTolCkBx2 = value
        End Set
    End Property
    ''' <summary>
    ''' TolEventCmBx is Int32-backed. A fractional value rounds half to even (2.5 stores 2), a
    ''' non-numeric string throws InvalidCastException, and an unset instance returns 0.
    ''' </summary>
    Public Property TolEventCmBx
        Get
            Return cTolEventCmBx
        End Get
        Set(ByVal value)
            cTolEventCmBx = value
        End Set
    End Property
    ''' <summary>
    ''' ListBx1 to ListBx9 hold Strings and ListCkBx1 to ListCkBx9 hold Booleans with matching
    ''' numbers. Entries 7 to 9 are declared later in the class but follow the same pairing.
    ''' </summary>
    Public Property ListBx1
        Get
            Return cListBx1
        End Get
        Set(ByVal value)
            cListBx1 = value
        End Set
    End Property
    Public Property ListBx2
        Get
            Return cListBx2
        End Get
        Set(ByVal value)
            cListBx2 = value
        End Set
    End Property
    Public Property ListBx3
        Get
            Return cListBx3
        End Get
        Set(ByVal value)
            cListBx3 = value
        End Set
    End Property
    Public Property ListBx4
        Get
            Return cListBx4
        End Get
        Set(ByVal value)
            cListBx4 = value
        End Set
    End Property
    Public Property ListBx5
        Get
            Return cListBx5
        End Get
        Set(ByVal value)
            cListBx5 = value
        End Set
    End Property
    Public Property ListBx6
        Get
            Return cListBx6
        End Get
        Set(ByVal value)
            cListBx6 = value
        End Set
    End Property
    ''' <summary>
    ''' Each ListCkBx flag sits beside the ListBx text of the same number, yet neither setter checks
    ''' the other, so a flag can be True while its text is still Nothing.
    ''' </summary>
    Public Property ListCkBx1
        Get
            Return cListCkBx1
        End Get
        Set(ByVal value)
            cListCkBx1 = value
        End Set
    End Property
    Public Property ListCkBx2
        Get
            Return cListCkBx2
        End Get
        Set(ByVal value)
            cListCkBx2 = value
        End Set
    End Property
    Public Property ListCkBx3
        Get
            Return cListCkBx3
        End Get
        Set(ByVal value)
            cListCkBx3 = value
        End Set
    End Property
    Public Property ListCkBx4
        Get
            Return cListCkBx4
        End Get
        Set(ByVal value)
            cListCkBx4 = value
        End Set
    End Property
    Public Property ListCkBx5
        Get
            Return cListCkBx5
        End Get
        Set(ByVal value)
            cListCkBx5 = value
        End Set
    End Property
    Public Property ListCkBx6
        Get
            Return cListCkBx6
        End Get
        Set(ByVal value)
            cListCkBx6 = value
        End Set
    End Property
    ''' <summary>
    ''' BatchInputCkBx is String-backed despite its suffix, so reading it yields text rather than a
    ''' Boolean, and Nothing on an unset instance.
    ''' </summary>
    Public Property BatchInputCkBx
        Get
            Return cBatchInputCkBx
        End Get
        Set(ByVal value)
            cBatchInputCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' ListCkBx7 and ListCkBx8 continue the 1 to 6 run above, and ListBx7 and ListBx8 follow right
    ''' after, keeping the same number pairing.
    ''' </summary>
    Public Property ListCkBx7
        Get
            Return cListCkBx7
        End Get
        Set(ByVal value)
            cListCkBx7 = value
        End Set
    End Property
    Public Property ListCkBx8
        Get
            Return cListCkBx8
        End Get
        Set(ByVal value)
            cListCkBx8 = value
        End Set
    End Property
    Public Property ListBx7
        Get
            Return cListBx7
        End Get
        Set(ByVal value)
            cListBx7 = value
        End Set
    End Property
    Public Property ListBx8
        Get
            Return cListBx8
        End Get
        Set(ByVal value)
            cListBx8 = value
        End Set
    End Property

    ''' <summary>
    ''' ExtraValue30 through ExtraValue40 are eleven String holders named only by number. Their
    ''' meaning lies with whatever code reads them, and each starts as Nothing.
    ''' </summary>
    Public Property ExtraValue30
        Get
            Return cExtraValue30
        End Get
        Set(ByVal value)
            cExtraValue30 = value
        End Set
    End Property
    Public Property ExtraValue31
        Get
            Return cExtraValue31
        End Get
        Set(ByVal value)
            cExtraValue31 = value
        End Set
    End Property
    Public Property ExtraValue32
        Get
            Return cExtraValue32
        End Get
        Set(ByVal value)
            cExtraValue32 = value
        End Set
    End Property
    Public Property ExtraValue33
        Get
            Return cExtraValue33
        End Get
        Set(ByVal value)
            cExtraValue33 = value
        End Set
    End Property
    Public Property ExtraValue34
        Get
            Return cExtraValue34
        End Get
        Set(ByVal value)
            cExtraValue34 = value
        End Set
    End Property
    Public Property ExtraValue35
        Get
            Return cExtraValue35
        End Get
        Set(ByVal value)
            cExtraValue35 = value
        End Set
    End Property
    Public Property ExtraValue36
        Get
            Return cExtraValue36
        End Get
        Set(ByVal value)
            cExtraValue36 = value
        End Set
    End Property
    Public Property ExtraValue37
        Get
            Return cExtraValue37
        End Get
        Set(ByVal value)
            cExtraValue37 = value
        End Set
    End Property
    Public Property ExtraValue38
        Get
            Return cExtraValue38
        End Get
        Set(ByVal value)
            cExtraValue38 = value
        End Set
    End Property
    Public Property ExtraValue39
        Get
            Return cExtraValue39
        End Get
        Set(ByVal value)
            cExtraValue39 = value
        End Set
    End Property
    Public Property ExtraValue40
        Get
            Return cExtraValue40
        End Get
        Set(ByVal value)
            cExtraValue40 = value
        End Set
    End Property
    ''' <summary>
    ''' AIn groups 5 and 6 complete the numbering begun above. Their fields are declared next to
    ''' those of groups 1 to 4, so field order and property order differ here.
    ''' </summary>
    Public Property AInCkBx51
        Get
            Return cAInCkBx51
        End Get
        Set(ByVal value)
            cAInCkBx51 = value
        End Set
    End Property
    Public Property AInCkBx52
        Get
            Return cAInCkBx52
        End Get
        Set(ByVal value)
            cAInCkBx52 = value
        End Set
    End Property
    Public Property AInCkBx53
        Get
            Return cAInCkBx53
        End Get
        Set(ByVal value)
            cAInCkBx53 = value
        End Set
    End Property
    Public Property AInCkBx54
        Get
            Return cAInCkBx54
        End Get
        Set(ByVal value)
            cAInCkBx54 = value
        End Set
    End Property
    Public Property AInCkBx61
        Get
            Return cAInCkBx61
        End Get
        Set(ByVal value)
            cAInCkBx61 = value
        End Set
    End Property
    Public Property AInCkBx62
        Get
            Return cAInCkBx62
        End Get
        Set(ByVal value)
            cAInCkBx62 = value
        End Set
    End Property
    Public Property AInCkBx63
        Get
            Return cAInCkBx63
        End Get
        Set(ByVal value)
            cAInCkBx63 = value
        End Set
    End Property
    Public Property AInCkBx64
        Get
            Return cAInCkBx64
        End Get
        Set(ByVal value)
            cAInCkBx64 = value
        End Set
    End Property
    ''' <summary>
    ''' D4T flags repeat the AIn digit scheme, first digit 1 to 6 and second 1 to 4, giving 24
    ''' Booleans. A D4T flag and the AIn flag with the same digits are separate fields.
    ''' </summary>
    Public Property D4T11
        Get
            Return cD4T11
        End Get
        Set(ByVal value)
            cD4T11 = value
        End Set
    End Property
    Public Property D4T12
        Get
            Return cD4T12
        End Get
        Set(ByVal value)
            cD4T12 = value
        End Set
    End Property
    Public Property D4T13
        Get
            Return cD4T13
        End Get
        Set(ByVal value)
            cD4T13 = value
        End Set
    End Property
    Public Property D4T14
        Get
            Return cD4T14
        End Get
        Set(ByVal value)
            cD4T14 = value
        End Set
    End Property
    Public Property D4T21
        Get
            Return cD4T21
        End Get
        Set(ByVal value)
            cD4T21 = value
        End Set
    End Property
    Public Property D4T22
        Get
            Return cD4T22
        End Get
        Set(ByVal value)
            cD4T22 = value
        End Set
    End Property
    Public Property D4T23
        Get
            Return cD4T23
        End Get
        Set(ByVal value)
            cD4T23 = value
        End Set
    End Property
    Public Property D4T24
        Get
            Return cD4T24
        End Get
        Set(ByVal value)
            cD4T24 = value
        End Set
    End Property
    Public Property D4T31
        Get
            Return cD4T31
        End Get
        Set(ByVal value)
            cD4T31 = value
        End Set
    End Property
    Public Property D4T32
        Get
            Return cD4T32
        End Get
        Set(ByVal value)
            cD4T32 = value
        End Set
    End Property
    Public Property D4T33
        Get
            Return cD4T33
        End Get
        Set(ByVal value)
            cD4T33 = value
        End Set
    End Property
    Public Property D4T34
        Get
            Return cD4T34
        End Get
        Set(ByVal value)
            cD4T34 = value
        End Set
    End Property
    Public Property D4T41
        Get
            Return cD4T41
        End Get
        Set(ByVal value)
            cD4T41 = value
        End Set
    End Property
    Public Property D4T42
        Get
            Return cD4T42
        End Get
        Set(ByVal value)
            cD4T42 = value
        End Set
    End Property
    Public Property D4T43
        Get
            Return cD4T43
        End Get
        Set(ByVal value)
            cD4T43 = value
        End Set
    End Property
    Public Property D4T44
        Get
            Return cD4T44
        End Get
        Set(ByVal value)
            cD4T44 = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the AIn family, the D4T 5x and 6x blocks follow straight on from 1x to 4x, both as
    ''' properties and as fields.
    ''' </summary>
    Public Property D4T51
        Get
            Return cD4T51
        End Get
        Set(ByVal value)
            cD4T51 = value
        End Set
    End Property
    Public Property D4T52
        Get
            Return cD4T52
        End Get
        Set(ByVal value)
            cD4T52 = value
        End Set
    End Property
    Public Property D4T53
        Get
            Return cD4T53
        End Get
        Set(ByVal value)
            cD4T53 = value
        End Set
    End Property
    Public Property D4T54
        Get
            Return cD4T54
        End Get
        Set(ByVal value)
            cD4T54 = value
        End Set
    End Property
    Public Property D4T61
        Get
            Return cD4T61
        End Get
        Set(ByVal value)
            cD4T61 = value
        End Set
    End Property
    Public Property D4T62
        Get
            Return cD4T62
        End Get
        Set(ByVal value)
            cD4T62 = value
        End Set
    End Property
    Public Property D4T63
        Get
            Return cD4T63
        End Get
        Set(ByVal value)
            cD4T63 = value
        End Set
    End Property
    Public Property D4T64
        Get
            Return cD4T64
        End Get
        Set(ByVal value)
            cD4T64 = value
        End Set
    End Property

    ''' <summary>
    ''' TargetSPCkBx3/4 and CurrentSPCkBx3/4 extend the unsuffixed and 2-suffixed target and current
    ''' flags to four numbers. They remain distinct from ZoneSPCkBx3/4 and CurSPCkBx3/4.
    ''' </summary>
    Public Property TargetSPCkBx3
        Get
            Return cTargetSPCkBx3
        End Get
        Set(ByVal value)
            cTargetSPCkBx3 = value
        End Set
    End Property
    Public Property CurrentSPCkBx3
        Get
            Return cCurrentSPCkBx3
        End Get
        Set(ByVal value)
            cCurrentSPCkBx3 = value
        End Set
    End Property
    Public Property TargetSPCkBx4
        Get
            Return cTargetSPCkBx4
        End Get
        Set(ByVal value)
            cTargetSPCkBx4 = value
        End Set
    End Property
    Public Property CurrentSPCkBx4
        Get
            Return cCurrentSPCkBx4
        End Get
        Set(ByVal value)
            cCurrentSPCkBx4 = value
        End Set
    End Property
    ''' <summary>
    ''' DateFormat is free text. Nothing here checks its content, so a bad pattern shows up only in
    ''' whatever code uses it.
    ''' </summary>
    Public Property DateFormat
        Get
            Return cDateFormat
        End Get
        Set(ByVal value)
            cDateFormat = value
        End Set
    End Property
    Public Property PDFProfCkBx
        Get
            Return cPDFProfCkBx
        End Get
        Set(ByVal value)
            cPDFProfCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' GraphFolderPath is a second, independent folder path. It does not fall back to
    ''' DataFileFolderPath and is Nothing until set.
    ''' </summary>
    Public Property GraphFolderPath
        Get
            Return cGraphFolderPath
        End Get
        Set(ByVal value)
            cGraphFolderPath = value
        End Set
    End Property
    ''' <summary>
    ''' FileFormat accepts any string, including an empty one, because it is a plain String rather
    ''' than a fixed set of choices.
    ''' </summary>
    Public Property FileFormat
        Get
            Return cFileFormat
        End Get
        Set(ByVal value)
            cFileFormat = value
        End Set
    End Property

    Public Property ListBx9
        Get
            Return cListBx9
        End Get
        Set(ByVal value)
            cListBx9 = value
        End Set
    End Property
    Public Property ListCkBx9
        Get
            Return cListCkBx9
        End Get
        Set(ByVal value)
            cListCkBx9 = value
        End Set
    End Property
    Public Property DBCkBx
        Get
            Return cDBCkBx
        End Get
        Set(ByVal value)
            cDBCkBx = value
        End Set
    End Property
    ''' <summary>
    ''' BadgeColor is a String, not a color type, so whatever reads it must interpret the text. It
    ''' is Nothing until set.
    ''' </summary>
    Public Property BadgeColor
        Get
            Return cBadgeColor
        End Get
        Set(ByVal value)
            cBadgeColor = value
        End Set
    End Property
    ''' <summary>
    ''' These backing fields hold all stored state. For field-based serialization their names and
    ''' types form the saved layout, so each must stay in step with the property that returns it.
    ''' </summary>
    Private cAlarmStatCkBx1 As Boolean
    Private cAlarmHighCkBx1 As Boolean
    Private cAlarmLowCkBx1 As Boolean
    Private cAlarmStatCkBx2 As Boolean
    Private cAlarmHighCkBx2 As Boolean
    Private cAlarmLowCkBx2 As Boolean
    Private cAlarmStatCkBx3 As Boolean
    Private cAlarmHighCkBx3 As Boolean
    Private cAlarmLowCkBx3 As Boolean
    Private cAlarmStatCkBx4 As Boolean
    Private cAlarmHighCkBx4 As Boolean
    Private cAlarmLowCkBx4 As Boolean
    Private cAlarmStatCkBx5 As Boolean
    Private cAlarmHighCkBx5 As Boolean
    Private cAlarmLowCkBx5 As Boolean
    Private cAlarmStatCkBx6 As Boolean
    Private cAlarmHighCkBx6 As Boolean
    Private cAlarmLowCkBx6 As Boolean
    Private cAlarmStatCkBx7 As Boolean
    Private cAlarmHighCkBx7 As Boolean
    Private cAlarmLowCkBx7 As Boolean
    Private cAlarmStatCkBx8 As Boolean
    Private cAlarmHighCkBx8 As Boolean
    Private cAlarmLowCkBx8 As Boolean

    ''' <summary>
    ''' Event output and input each take eight Boolean fields, numbered to match their properties.
    ''' </summary>
    Private cEventOutCkBx1 As Boolean
    Private cEventOutCkBx2 As Boolean
    Private cEventOutCkBx3 As Boolean
    Private cEventOutCkBx4 As Boolean
    Private cEventOutCkBx5 As Boolean
    Private cEventOutCkBx6 As Boolean
    Private cEventOutCkBx7 As Boolean
    Private cEventOutCkBx8 As Boolean

    Private cInputCkBx1 As Boolean
    Private cInputCkBx2 As Boolean
    Private cInputCkBx3 As Boolean
    Private cInputCkBx4 As Boolean
    Private cInputCkBx5 As Boolean
    Private cInputCkBx6 As Boolean
    Private cInputCkBx7 As Boolean
    Private cInputCkBx8 As Boolean

    ''' <summary>
    ''' Six blocks of four AIn fields cover 11 to 64. The properties for 51 to 64 are declared
    ''' apart, but all 24 fields sit together here.
    ''' </summary>
    Private cAInCkBx11 As Boolean
    Private cAInCkBx12 As Boolean
    Private cAInCkBx13 As Boolean
    Private cAInCkBx14 As Boolean

    Private cAInCkBx21 As Boolean
    Private cAInCkBx22 As Boolean
    Private cAInCkBx23 As Boolean
    Private cAInCkBx24 As Boolean

    Private cAInCkBx31 As Boolean
    Private cAInCkBx32 As Boolean
    Private cAInCkBx33 As Boolean
    Private cAInCkBx34 As Boolean

    Private cAInCkBx41 As Boolean
    Private cAInCkBx42 As Boolean
    Private cAInCkBx43 As Boolean
    Private cAInCkBx44 As Boolean

    Private cAInCkBx51 As Boolean
    Private cAInCkBx52 As Boolean
    Private cAInCkBx53 As Boolean
    Private cAInCkBx54 As Boolean

    Private cAInCkBx61 As Boolean
    Private cAInCkBx62 As Boolean
    Private cAInCkBx63 As Boolean
    Private cAInCkBx64 As Boolean
    '-----------------------------------
    Private cD4T11 As Boolean
    ''' <summary>
    ''' The D4T fields form one unbroken block of 24, in the same order as their properties.
    ''' </summary>
    Private cD4T12 As Boolean
    Private cD4T13 As Boolean
    Private cD4T14 As Boolean
    Private cD4T21 As Boolean
    Private cD4T22 As Boolean
    Private cD4T23 As Boolean
    Private cD4T24 As Boolean
    Private cD4T31 As Boolean
    Private cD4T32 As Boolean
    Private cD4T33 As Boolean
    Private cD4T34 As Boolean
    Private cD4T41 As Boolean
    Private cD4T42 As Boolean
    Private cD4T43 As Boolean
    Private cD4T44 As Boolean
    Private cD4T51 As Boolean
    Private cD4T52 As Boolean
    Private cD4T53 As Boolean
    Private cD4T54 As Boolean
    Private cD4T61 As Boolean
    Private cD4T62 As Boolean
    Private cD4T63 As Boolean
    Private cD4T64 As Boolean
    '-----------------------------------
    Private cLimitStatusCkBx1 As Boolean
    Private cLimitHighCkBx1 As Boolean
    Private cLimitLowCkBx1 As Boolean
    Private cLimitPVCkBx1 As Boolean
    Private cLimitStatusCkBx2 As Boolean
    Private cLimitHighCkBx2 As Boolean
    Private cLimitLowCkBx2 As Boolean
    Private cLimitPVCkBx2 As Boolean

    ''' <summary>
    ''' Setpoint flags for numbers 1 and 2 are declared as pairs, matching the ZoneSPCkBx and
    ''' CurSPCkBx properties.
    ''' </summary>
    Private cZoneSPCkBx1 As Boolean
    Private cCurSPCkBx1 As Boolean

    Private cZoneSPCkBx2 As Boolean
    Private cCurSPCkBx2 As Boolean

    Private cStepNumCkBx As Boolean
    Private cStepTypeCkBx As Boolean

    Private cProfileStatusCkBx As Boolean
    Private cTargetSPCkBx As Boolean
    Private cCurrentSPCkBx As Boolean
    Private cZoneInnerCkBx1 As Boolean
    Private cZoneOuterCkBx1 As Boolean
    Private cZoneHeatCkBx1 As Boolean
    Private cZoneCoolCkBx1 As Boolean
    Private cTargetSPCkBx2 As Boolean
    Private cCurrentSPCkBx2 As Boolean
    Private cZoneInnerCkBx2 As Boolean
    Private cZoneOuterCkBx2 As Boolean
    Private cZoneHeatCkBx2 As Boolean
    Private cZoneCoolCkBx2 As Boolean

    Private cZoneSPCkBx3 As Boolean
    Private cCurSPCkBx3 As Boolean
    Private cZoneInnerCkBx3 As Boolean
    Private cZoneHeatCkBx3 As Boolean
    Private cZoneCoolCkBx3 As Boolean

    Private cZoneSPCkBx4 As Boolean
    Private cCurSPCkBx4 As Boolean
    Private cZoneInnerCkBx4 As Boolean
    Private cZoneHeatCkBx4 As Boolean
    Private cZoneCoolCkBx4 As Boolean

    Private cDataLogProfCkBx As Boolean
    Private cPrintProfCkBx As Boolean
    Private cUserNameCkBx As Boolean
    ''' <summary>
    ''' cUnitsCmboBx (Int16) and cTolEventCmBx (Int32) are the only numeric fields. Both start at 0,
    ''' which is also what assigning Nothing stores.
    ''' </summary>
    Private cUnitsCmboBx As Int16
    ''' <summary>
    ''' String fields start as Nothing, not empty, so calling a method such as Trim on an unset
    ''' value throws NullReferenceException.
    ''' </summary>
    Private cLogIntervalValue As String
    Private cDataFileFolderPath As String
    Private cPromptUserCkBx As Boolean
    Private cFTPChkBx As Boolean
    Private cUserValueChkBx As Boolean
    Private cUserValueTxBx As String
    Private cPowerOnChkBx As Boolean
    Private cEncryptCkBx As Boolean
    Private cBackUpFile As String
    Private cBackUpCkBx As Boolean
    Private cPermissionCkBx As Boolean
    Private cActiveProfileCkBx As Boolean
    ''' <summary>
    ''' The four tolerance fields are Strings, so comparing them as numbers requires parsing first:
    ''' "10" sorts before "9" as text.
    ''' </summary>
    Private cHighTolCkBx1 As String
    Private cLowTolCkBx1 As String
    Private cHighTolCkBx2 As String
    Private cLowTolCkBx2 As String
    Private cTolEventCmBx As Int32
    Private cListBx1 As String
    Private cListBx2 As String
    Private cListBx3 As String
    Private cListBx4 As String
    Private cListBx5 As String
    Private cListBx6 As String
    Private cListCkBx1 As Boolean
    Private cListCkBx2 As Boolean
    Private cListCkBx3 As Boolean
    Private cListCkBx4 As Boolean
    Private cListCkBx5 As Boolean
    Private cListCkBx6 As Boolean
    Private cBatchInputCkBx As String
    Private cListCkBx7 As Boolean
    Private cListCkBx8 As Boolean
    Private cListBx7 As String
    Private cListBx8 As String
    ''' <summary>
    ''' The ExtraValue fields are declared in numeric order 30 to 40, like their properties.
    ''' </summary>
    Private cExtraValue30 As String
    Private cExtraValue31 As String
    Private cExtraValue32 As String
    Private cExtraValue33 As String
    Private cExtraValue34 As String
    Private cExtraValue35 As String
    Private cExtraValue36 As String
    Private cExtraValue37 As String
    Private cExtraValue38 As String
    Private cExtraValue39 As String
    Private cExtraValue40 As String
    Private cTargetSPCkBx3 As Boolean
    Private cCurrentSPCkBx3 As Boolean
    Private cTargetSPCkBx4 As Boolean
    Private cCurrentSPCkBx4 As Boolean
    Private cDateFormat As String
    Private cPDFProfCkBx As Boolean
    Private cGraphFolderPath As String
    Private cFileFormat As String
    Private cListBx9 As String
    Private cListCkBx9 As Boolean
    Private cDBCkBx As Boolean
    ''' <summary>
    ''' This is the last field. A field added after data has already been saved is absent from that
    ''' data; marking it OptionalField lets BinaryFormatter load the older data and leave the new
    ''' field at its default.
    ''' </summary>
    Private cBadgeColor As String
End Class
#End Region
