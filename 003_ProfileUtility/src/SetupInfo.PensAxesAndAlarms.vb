' Holds a setup's pen, unit, axis, channel, communication, scan input, alarm, navigation-node,
' database and read-only values as untyped Object properties. Each property is a plain get/set
' pair: the setter stores the incoming value in a matching c-prefixed field, and the getter
' returns that field unchanged. No property validates, converts, raises an event or touches
' another property, so the class imposes no call order and no relationship between values.
' Numbered families are separate named properties rather than indexed collections, so code that
' walks a family has to name each member in turn.
Partial Public Class SetupInfo

#Region "Properties"

    ''' <summary>
    ''' First of the numbered pen flags, which run from 1 to 24. Because the type is Object, a
    ''' caller can store Boolean True, Integer 1 or String "True", and each is accepted. Code that
    ''' reads the flag back gets exactly the type that was written, so it has to cope with whatever
    ''' any writer chose.
    ''' </summary>
    Public Property PenCkBx1 As Object
        Set(value As Object)
            ' The value is stored as given. If it is a value type such as Boolean, it is boxed as
            ' it is assigned, so later changes to the caller's own variable do not reach this
            ' property. If it is a reference type, the same instance is kept.
            cPenCkBx1 = value
        End Set
        Get
            ' Returns the stored value directly, with no fallback or substitution. If nothing has
            ' been assigned yet, the caller gets the field's initial value.
            Return cPenCkBx1
        End Get
    End Property
    Public Property PenCkBx2 As Object
        Set(value As Object)
            cPenCkBx2 = value
        End Set
        Get
            Return cPenCkBx2
        End Get
    End Property
    Public Property PenCkBx3 As Object
        Set(value As Object)
            cPenCkBx3 = value
        End Set
        Get
            Return cPenCkBx3
        End Get
    End Property
    Public Property PenCkBx4 As Object
        Set(value As Object)
            cPenCkBx4 = value
        End Set
        Get
            Return cPenCkBx4
        End Get
    End Property
    Public Property PenCkBx5 As Object
        Set(value As Object)
            cPenCkBx5 = value
        End Set
        Get
            Return cPenCkBx5
        End Get
    End Property
    Public Property PenCkBx6 As Object
        Set(value As Object)
            cPenCkBx6 = value
        End Set
        Get
            Return cPenCkBx6
        End Get
    End Property
    Public Property PenCkBx7 As Object
        Set(value As Object)
            cPenCkBx7 = value
        End Set
        Get
            Return cPenCkBx7
        End Get
    End Property
    Public Property PenCkBx8 As Object
        Set(value As Object)
            cPenCkBx8 = value
        End Set
        Get
            Return cPenCkBx8
        End Get
    End Property
    Public Property PenCkBx9 As Object
        Set(value As Object)
            cPenCkBx9 = value
        End Set
        Get
            Return cPenCkBx9
        End Get
    End Property
    Public Property PenCkBx10 As Object
        Set(value As Object)
            cPenCkBx10 = value
        End Set
        Get
            Return cPenCkBx10
        End Get
    End Property
    Public Property PenCkBx11 As Object
        Set(value As Object)
            cPenCkBx11 = value
        End Set
        Get
            Return cPenCkBx11
        End Get
    End Property
    Public Property PenCkBx12 As Object
        Set(value As Object)
            cPenCkBx12 = value
        End Set
        Get
            Return cPenCkBx12
        End Get
    End Property
    Public Property PenCkBx13 As Object
        Set(value As Object)
            cPenCkBx13 = value
        End Set
        Get
            Return cPenCkBx13
        End Get
    End Property
    Public Property PenCkBx14 As Object
        Set(value As Object)
            cPenCkBx14 = value
        End Set
        Get
            Return cPenCkBx14
        End Get
    End Property
    Public Property PenCkBx15 As Object
        Set(value As Object)
            cPenCkBx15 = value
        End Set
        Get
            Return cPenCkBx15
        End Get
    End Property
    Public Property PenCkBx16 As Object
        Set(value As Object)
            cPenCkBx16 = value
        End Set
        Get
            Return cPenCkBx16
        End Get
    End Property
    Public Property PenCkBx17 As Object
        Set(value As Object)
            cPenCkBx17 = value
        End Set
        Get
            Return cPenCkBx17
        End Get
    End Property
    Public Property PenCkBx18 As Object
        Set(value As Object)
            cPenCkBx18 = value
        End Set
        Get
            Return cPenCkBx18
        End Get
    End Property
    Public Property PenCkBx19 As Object
        Set(value As Object)
            cPenCkBx19 = value
        End Set
        Get
            Return cPenCkBx19
        End Get
    End Property
    Public Property PenCkBx20 As Object
        Set(value As Object)
            cPenCkBx20 = value
        End Set
        Get
            Return cPenCkBx20
        End Get
    End Property
    Public Property PenCkBx21 As Object
        Set(value As Object)
            cPenCkBx21 = value
        End Set
        Get
            Return cPenCkBx21
        End Get
    End Property
    Public Property PenCkBx22 As Object
        Set(value As Object)
            cPenCkBx22 = value
        End Set
        Get
            Return cPenCkBx22
        End Get
    End Property
    Public Property PenCkBx23 As Object
        Set(value As Object)
            cPenCkBx23 = value
        End Set
        Get
            Return cPenCkBx23
        End Get
    End Property
    ''' <summary>
    ''' Last pen flag in the family. Supporting a 25th pen means adding another property and field
    ''' by hand, because no loop or array here can be extended.
    ''' </summary>
    Public Property PenCkBx24 As Object
        Set(value As Object)
            cPenCkBx24 = value
        End Set
        Get
            Return cPenCkBx24
        End Get
    End Property
    ''' <summary>
    ''' Units 1 to 8 are eight independent slots. Nothing here ties a unit number to a pen number or
    ''' an axis. For example, setting Unit3 leaves every PenCkBx value as it was, so any pairing
    ''' between them has to be kept by the code that uses them.
    ''' </summary>
    Public Property Unit1 As Object
        Set(value As Object)
            cUnit1 = value
        End Set
        Get
            Return cUnit1
        End Get
    End Property
    Public Property Unit2 As Object
        Set(value As Object)
            cUnit2 = value
        End Set
        Get
            Return cUnit2
        End Get
    End Property
    Public Property Unit3 As Object
        Set(value As Object)
            cUnit3 = value
        End Set
        Get
            Return cUnit3
        End Get
    End Property
    Public Property Unit4 As Object
        Set(value As Object)
            cUnit4 = value
        End Set
        Get
            Return cUnit4
        End Get
    End Property
    Public Property Unit5 As Object
        Set(value As Object)
            cUnit5 = value
        End Set
        Get
            Return cUnit5
        End Get
    End Property
    Public Property Unit6 As Object
        Set(value As Object)
            cUnit6 = value
        End Set
        Get
            Return cUnit6
        End Get
    End Property
    Public Property Unit7 As Object
        Set(value As Object)
            cUnit7 = value
        End Set
        Get
            Return cUnit7
        End Get
    End Property
    Public Property Unit8 As Object
        Set(value As Object)
            cUnit8 = value
        End Set
        Get
            Return cUnit8
        End Get
    End Property
    ''' <summary>
    ''' Axis titles are stored in the same untyped way as the other values. An empty string,
    ''' Nothing, or a non-string value are all accepted without complaint.
    ''' </summary>
    Public Property AxisTitleR As Object
        Set(value As Object)
            cAxisTitleR = value
        End Set
        Get
            Return cAxisTitleR
        End Get
    End Property
    Public Property AxisTitleL As Object
        Set(value As Object)
            cAxisTitleL = value
        End Set
        Get
            Return cAxisTitleL
        End Get
    End Property
    ''' <summary>
    ''' The maximum and minimum are held separately and never compared. For example, setting
    ''' YaxisMaxR to 50 and then YaxisMinR to 100 leaves both values exactly as written. A reader
    ''' that needs max above min must check that itself, because neither setter swaps or rejects the
    ''' pair.
    ''' </summary>
    Public Property YaxisMaxR As Object
        Set(value As Object)
            cYaxisMaxR = value
        End Set
        Get
            Return cYaxisMaxR
        End Get
    End Property
    ''' <summary>
    ''' Assigning this minimum has no effect on YaxisMaxR, and the order in which the two are set
    ''' makes no difference to what either getter returns.
    ''' </summary>
    Public Property YaxisMinR As Object
        Set(value As Object)
            cYaxisMinR = value
        End Set
        Get
            Return cYaxisMinR
        End Get
    End Property
    ''' <summary>
    ''' The L-side limits work the same way as the R side and are fully independent of it. Changing
    ''' YaxisMaxR does not alter YaxisMaxL.
    ''' </summary>
    Public Property YaxisMaxL As Object
        Set(value As Object)
            cYaxisMaxL = value
        End Set
        Get
            Return cYaxisMaxL
        End Get
    End Property
    Public Property YaxisMinL As Object
        Set(value As Object)
            cYaxisMinL = value
        End Set
        Get
            Return cYaxisMinL
        End Get
    End Property
    ''' <summary>
    ''' Axis selections run from 1 to 10, while pens run from 1 to 24. No property here maps one
    ''' family onto the other, so an AxisSelect number has no enforced link to a PenCkBx number.
    ''' </summary>
    Public Property AxisSelect1 As Object
        Set(value As Object)
            cAxisSelect1 = value
        End Set
        Get
            Return cAxisSelect1
        End Get
    End Property
    Public Property AxisSelect2 As Object
        Set(value As Object)
            cAxisSelect2 = value
        End Set
        Get
            Return cAxisSelect2
        End Get
    End Property
    Public Property AxisSelect3 As Object
        Set(value As Object)
            cAxisSelect3 = value
        End Set
        Get
            Return cAxisSelect3
        End Get
    End Property
    Public Property AxisSelect4 As Object
        Set(value As Object)
            cAxisSelect4 = value
        End Set
        Get
            Return cAxisSelect4
        End Get
    End Property
    Public Property AxisSelect5 As Object
        Set(value As Object)
            cAxisSelect5 = value
        End Set
        Get
            Return cAxisSelect5
        End Get
    End Property
    Public Property AxisSelect6 As Object
        Set(value As Object)
            cAxisSelect6 = value
        End Set
        Get
            Return cAxisSelect6
        End Get
    End Property
    Public Property AxisSelect7 As Object
        Set(value As Object)
            cAxisSelect7 = value
        End Set
        Get
            Return cAxisSelect7
        End Get
    End Property
    Public Property AxisSelect8 As Object
        Set(value As Object)
            cAxisSelect8 = value
        End Set
        Get
            Return cAxisSelect8
        End Get
    End Property
    Public Property AxisSelect9 As Object
        Set(value As Object)
            cAxisSelect9 = value
        End Set
        Get
            Return cAxisSelect9
        End Get
    End Property
    Public Property AxisSelect10 As Object
        Set(value As Object)
            cAxisSelect10 = value
        End Set
        Get
            Return cAxisSelect10
        End Get
    End Property
    ''' <summary>
    ''' Row and channel numbers are kept as Object, not Integer. A value typed into a text box may
    ''' therefore arrive as the String "7" and stay a String until the caller converts it, for
    ''' example with CInt. Arithmetic on the raw value depends on how the caller handles that
    ''' conversion.
    ''' </summary>
    Public Property F4TRowNumber As Object
        Set(value As Object)
            cF4TRowNumber = value
        End Set
        Get
            Return cF4TRowNumber
        End Get
    End Property
    ''' <summary>
    ''' Stored without any check on count or range. Nothing links it to F4ChannelNumber or
    ''' F4TRowNumber.
    ''' </summary>
    Public Property F4AuxInputs As Object
        Set(value As Object)
            cF4AuxInputs = value
        End Set
        Get
            Return cF4AuxInputs
        End Get
    End Property
    Public Property F4ChannelNumber As Object
        Set(value As Object)
            cF4ChannelNumber = value
        End Set
        Get
            Return cF4ChannelNumber
        End Get
    End Property
    ''' <summary>
    ''' The baud rate is accepted in whatever form the caller supplies. Integer 9600 and String
    ''' "9600" are both stored, and the getter returns whichever was given. Nothing checks the rate
    ''' against any list of supported values.
    ''' </summary>
    Public Property BaudRate As Object
        Set(value As Object)
            cBaudRate = value
        End Set
        Get
            Return cBaudRate
        End Get
    End Property
    ''' <summary>
    ''' The network address is kept as given. Its format, range and any uniqueness are not checked
    ''' here.
    ''' </summary>
    Public Property NetworkAddr As Object
        Set(value As Object)
            cNetworkAddr = value
        End Set
        Get
            Return cNetworkAddr
        End Get
    End Property
    ''' <summary>
    ''' The port value is stored without checking that such a port exists or can be opened. Nothing
    ''' is opened or closed when this property changes.
    ''' </summary>
    Public Property ComPort As Object
        Set(value As Object)
            cComPort = value
        End Set
        Get
            Return cComPort
        End Get
    End Property
    ''' <summary>
    ''' Changing the communication type does not clear or adjust BaudRate, NetworkAddr or ComPort.
    ''' Those keep their earlier values until each one is assigned separately.
    ''' </summary>
    Public Property ComType As Object
        Set(value As Object)
            cComType = value
        End Set
        Get
            Return cComType
        End Get
    End Property
    ''' <summary>
    ''' Scan input selections 1 to 4 and the matching check boxes 1 to 4 are separate properties.
    ''' Setting ScanInputSelect1 leaves ScanInputChkBx1 unchanged, and setting the check box leaves
    ''' the selection unchanged.
    ''' </summary>
    Public Property ScanInputSelect1 As Object
        Set(value As Object)
            cScanInputSelect1 = value
        End Set
        Get
            Return cScanInputSelect1
        End Get
    End Property
    Public Property ScanInputSelect2 As Object
        Set(value As Object)
            cScanInputSelect2 = value
        End Set
        Get
            Return cScanInputSelect2
        End Get
    End Property
    Public Property ScanInputSelect3 As Object
        Set(value As Object)
            cScanInputSelect3 = value
        End Set
        Get
            Return cScanInputSelect3
        End Get
    End Property
    Public Property ScanInputSelect4 As Object
        Set(value As Object)
            cScanInputSelect4 = value
        End Set
        Get
            Return cScanInputSelect4
        End Get
    End Property
    ''' <summary>
    ''' A cleared flag does not erase the paired ScanInputSelect value, so that selection is still
    ''' there to read afterwards.
    ''' </summary>
    Public Property ScanInputChkBx1 As Object
        Set(value As Object)
            cScanInputChkBx1 = value
        End Set
        Get
            Return cScanInputChkBx1
        End Get
    End Property
    Public Property ScanInputChkBx2 As Object
        Set(value As Object)
            cScanInputChkBx2 = value
        End Set
        Get
            Return cScanInputChkBx2
        End Get
    End Property
    Public Property ScanInputChkBx3 As Object
        Set(value As Object)
            cScanInputChkBx3 = value
        End Set
        Get
            Return cScanInputChkBx3
        End Get
    End Property
    Public Property ScanInputChkBx4 As Object
        Set(value As Object)
            cScanInputChkBx4 = value
        End Set
        Get
            Return cScanInputChkBx4
        End Get
    End Property
    ''' <summary>
    ''' Flags 1 to 4 in this family are independent of one another and of the scan input properties.
    ''' Setting one has no effect on the others.
    ''' </summary>
    Public Property PIDCurSPCkBx1 As Object
        Set(value As Object)
            cPIDCurSPCkBx1 = value
        End Set
        Get
            Return cPIDCurSPCkBx1
        End Get
    End Property
    Public Property PIDCurSPCkBx2 As Object
        Set(value As Object)
            cPIDCurSPCkBx2 = value
        End Set
        Get
            Return cPIDCurSPCkBx2
        End Get
    End Property
    Public Property PIDCurSPCkBx3 As Object
        Set(value As Object)
            cPIDCurSPCkBx3 = value
        End Set
        Get
            Return cPIDCurSPCkBx3
        End Get
    End Property
    Public Property PIDCurSPCkBx4 As Object
        Set(value As Object)
            cPIDCurSPCkBx4 = value
        End Set
        Get
            Return cPIDCurSPCkBx4
        End Get
    End Property
    ''' <summary>
    ''' The node properties hold whatever object the caller stores. When that object is a reference
    ''' type, the getter hands back the same instance, so any change made through it is seen by
    ''' every holder of this SetupInfo.
    ''' </summary>
    Public Property AlarmsNode As Object
        Set(value As Object)
            cAlarmsNode = value
        End Set
        Get
            Return cAlarmsNode
        End Get
    End Property
    ''' <summary>
    ''' Alarms14Node and Alarms58Node are independent of AlarmsNode. Assigning the parent does not
    ''' fill in either of these, and assigning one of these does not set the parent.
    ''' </summary>
    Public Property Alarms14Node As Object
        Set(value As Object)
            cAlarms14Node = value
        End Set
        Get
            Return cAlarms14Node
        End Get
    End Property
    Public Property Alarms58Node As Object
        Set(value As Object)
            cAlarms58Node = value
        End Set
        Get
            Return cAlarms58Node
        End Get
    End Property
    ''' <summary>
    ''' Stored on its own like the other nodes. Nothing here relates it to the AlarmHigh, AlarmLow
    ''' or check box values.
    ''' </summary>
    Public Property Limit1Node As Object
        Set(value As Object)
            cLimit1Node = value
        End Set
        Get
            Return cLimit1Node
        End Get
    End Property

    ''' <summary>
    ''' From this point down to ProfileInfoNode, each node property follows the same
    ''' store-and-return pattern. None of them checks for Nothing or for duplicates, so one object
    ''' can be assigned to several node properties at once.
    ''' </summary>
    Public Property SoftwareAlarmsNode As Object
        Set(value As Object)
            cSoftwareAlarmsNode = value
        End Set
        Get
            Return cSoftwareAlarmsNode
        End Get
    End Property
    Public Property ControlNode As Object
        Set(value As Object)
            cControlNode = value
        End Set
        Get
            Return cControlNode
        End Get
    End Property
    Public Property ProfileNode As Object
        Set(value As Object)
            cProfileNode = value
        End Set
        Get
            Return cProfileNode
        End Get
    End Property
    Public Property GraphNode As Object
        Set(value As Object)
            cGraphNode = value
        End Set
        Get
            Return cGraphNode
        End Get
    End Property
    Public Property TuneNode As Object
        Set(value As Object)
            cTuneNode = value
        End Set
        Get
            Return cTuneNode
        End Get
    End Property
    Public Property RemoteControlNode As Object
        Set(value As Object)
            cRemoteControlNode = value
        End Set
        Get
            Return cRemoteControlNode
        End Get
    End Property
    Public Property DataLogNode As Object
        Set(value As Object)
            cDataLogNode = value
        End Set
        Get
            Return cDataLogNode
        End Get
    End Property
    Public Property TolNode As Object
        Set(value As Object)
            cTolNode = value
        End Set
        Get
            Return cTolNode
        End Get
    End Property
    Public Property DatabaseNode As Object
        Set(value As Object)
            cDatabaseNode = value
        End Set
        Get
            Return cDatabaseNode
        End Get
    End Property
    Public Property DataSetupNode As Object
        Set(value As Object)
            cDataSetupNode = value
        End Set
        Get
            Return cDataSetupNode
        End Get
    End Property
    Public Property ViewDataNode As Object
        Set(value As Object)
            cViewDataNode = value
        End Set
        Get
            Return cViewDataNode
        End Get
    End Property
    Public Property ProfileInfoNode As Object
        Set(value As Object)
            cProfileInfoNode = value
        End Set
        Get
            Return cProfileInfoNode
        End Get
    End Property
    ''' <summary>
    ''' High alarm values run from 1 to 8 and are never compared with their low partners. For
    ''' example, AlarmHigh1 = 10 with AlarmLow1 = 20 is accepted as written. A reader that expects
    ''' low to be below high must check this itself.
    ''' </summary>
    Public Property AlarmHigh1 As Object
        Set(value As Object)
            cAlarmHigh1 = value
        End Set
        Get
            Return cAlarmHigh1
        End Get
    End Property
    Public Property AlarmHigh2 As Object
        Set(value As Object)
            cAlarmHigh2 = value
        End Set
        Get
            Return cAlarmHigh2
        End Get
    End Property
    Public Property AlarmHigh3 As Object
        Set(value As Object)
            cAlarmHigh3 = value
        End Set
        Get
            Return cAlarmHigh3
        End Get
    End Property
    Public Property AlarmHigh4 As Object
        Set(value As Object)
            cAlarmHigh4 = value
        End Set
        Get
            Return cAlarmHigh4
        End Get
    End Property
    Public Property AlarmHigh5 As Object
        Set(value As Object)
            cAlarmHigh5 = value
        End Set
        Get
            Return cAlarmHigh5
        End Get
    End Property
    Public Property AlarmHigh6 As Object
        Set(value As Object)
            cAlarmHigh6 = value
        End Set
        Get
            Return cAlarmHigh6
        End Get
    End Property
    Public Property AlarmHigh7 As Object
        Set(value As Object)
            cAlarmHigh7 = value
        End Set
        Get
            Return cAlarmHigh7
        End Get
    End Property
    Public Property AlarmHigh8 As Object
        Set(value As Object)
            cAlarmHigh8 = value
        End Set
        Get
            Return cAlarmHigh8
        End Get
    End Property
    ''' <summary>
    ''' Low alarm values are stored independently of the matching AlarmHigh, AlarmLowCkBx and
    ''' AudibleCkBx entries. Assigning one of them leaves all the others unchanged.
    ''' </summary>
    Public Property AlarmLow1 As Object
        Set(value As Object)
            cAlarmLow1 = value
        End Set
        Get
            Return cAlarmLow1
        End Get
    End Property
    Public Property AlarmLow2 As Object
        Set(value As Object)
            cAlarmLow2 = value
        End Set
        Get
            Return cAlarmLow2
        End Get
    End Property
    Public Property AlarmLow3 As Object
        Set(value As Object)
            cAlarmLow3 = value
        End Set
        Get
            Return cAlarmLow3
        End Get
    End Property
    Public Property AlarmLow4 As Object
        Set(value As Object)
            cAlarmLow4 = value
        End Set
        Get
            Return cAlarmLow4
        End Get
    End Property
    Public Property AlarmLow5 As Object
        Set(value As Object)
            cAlarmLow5 = value
        End Set
        Get
            Return cAlarmLow5
        End Get
    End Property
    Public Property AlarmLow6 As Object
        Set(value As Object)
            cAlarmLow6 = value
        End Set
        Get
            Return cAlarmLow6
        End Get
    End Property
    Public Property AlarmLow7 As Object
        Set(value As Object)
            cAlarmLow7 = value
        End Set
        Get
            Return cAlarmLow7
        End Get
    End Property
    Public Property AlarmLow8 As Object
        Set(value As Object)
            cAlarmLow8 = value
        End Set
        Get
            Return cAlarmLow8
        End Get
    End Property
    ''' <summary>
    ''' The enable flags are separate from the alarm values. Clearing AlarmHighCkBx1 leaves
    ''' AlarmHigh1 holding its last number, so that number is still there to read after the flag is
    ''' turned off.
    ''' </summary>
    Public Property AlarmHighCkBx1 As Object
        Set(value As Object)
            cAlarmHighCkBx1 = value
        End Set
        Get
            Return cAlarmHighCkBx1
        End Get
    End Property
    Public Property AlarmHighCkBx2 As Object
        Set(value As Object)
            cAlarmHighCkBx2 = value
        End Set
        Get
            Return cAlarmHighCkBx2
        End Get
    End Property
    Public Property AlarmHighCkBx3 As Object
        Set(value As Object)
            cAlarmHighCkBx3 = value
        End Set
        Get
            Return cAlarmHighCkBx3
        End Get
    End Property
    Public Property AlarmHighCkBx4 As Object
        Set(value As Object)
            cAlarmHighCkBx4 = value
        End Set
        Get
            Return cAlarmHighCkBx4
        End Get
    End Property
    Public Property AlarmHighCkBx5 As Object
        Set(value As Object)
            cAlarmHighCkBx5 = value
        End Set
        Get
            Return cAlarmHighCkBx5
        End Get
    End Property
    Public Property AlarmHighCkBx6 As Object
        Set(value As Object)
            cAlarmHighCkBx6 = value
        End Set
        Get
            Return cAlarmHighCkBx6
        End Get
    End Property
    Public Property AlarmHighCkBx7 As Object
        Set(value As Object)
            cAlarmHighCkBx7 = value
        End Set
        Get
            Return cAlarmHighCkBx7
        End Get
    End Property
    Public Property AlarmHighCkBx8 As Object
        Set(value As Object)
            cAlarmHighCkBx8 = value
        End Set
        Get
            Return cAlarmHighCkBx8
        End Get
    End Property
    ''' <summary>
    ''' The low flags mirror the high flags, numbered 1 to 8. Setting AlarmLowCkBx1 does not touch
    ''' AlarmHighCkBx1 or AlarmLow1.
    ''' </summary>
    Public Property AlarmLowCkBx1 As Object
        Set(value As Object)
            cAlarmLowCkBx1 = value
        End Set
        Get
            Return cAlarmLowCkBx1
        End Get
    End Property
    Public Property AlarmLowCkBx2 As Object
        Set(value As Object)
            cAlarmLowCkBx2 = value
        End Set
        Get
            Return cAlarmLowCkBx2
        End Get
    End Property
    Public Property AlarmLowCkBx3 As Object
        Set(value As Object)
            cAlarmLowCkBx3 = value
        End Set
        Get
            Return cAlarmLowCkBx3
        End Get
    End Property
    Public Property AlarmLowCkBx4 As Object
        Set(value As Object)
            cAlarmLowCkBx4 = value
        End Set
        Get
            Return cAlarmLowCkBx4
        End Get
    End Property
    Public Property AlarmLowCkBx5 As Object
        Set(value As Object)
            cAlarmLowCkBx5 = value
        End Set
        Get
            Return cAlarmLowCkBx5
        End Get
    End Property
    Public Property AlarmLowCkBx6 As Object
        Set(value As Object)
            cAlarmLowCkBx6 = value
        End Set
        Get
            Return cAlarmLowCkBx6
        End Get
    End Property
    Public Property AlarmLowCkBx7 As Object
        Set(value As Object)
            cAlarmLowCkBx7 = value
        End Set
        Get
            Return cAlarmLowCkBx7
        End Get
    End Property
    Public Property AlarmLowCkBx8 As Object
        Set(value As Object)
            cAlarmLowCkBx8 = value
        End Set
        Get
            Return cAlarmLowCkBx8
        End Get
    End Property
    ''' <summary>
    ''' The audible flags run from 1 to 8 and are not tied to either alarm flag. AudibleCkBx2 can be
    ''' set while both AlarmHighCkBx2 and AlarmLowCkBx2 are clear.
    ''' </summary>
    Public Property AudibleCkBx1 As Object
        Set(value As Object)
            cAudibleCkBx1 = value
        End Set
        Get
            Return cAudibleCkBx1
        End Get
    End Property
    Public Property AudibleCkBx2 As Object
        Set(value As Object)
            cAudibleCkBx2 = value
        End Set
        Get
            Return cAudibleCkBx2
        End Get
    End Property
    Public Property AudibleCkBx3 As Object
        Set(value As Object)
            cAudibleCkBx3 = value
        End Set
        Get
            Return cAudibleCkBx3
        End Get
    End Property
    Public Property AudibleCkBx4 As Object
        Set(value As Object)
            cAudibleCkBx4 = value
        End Set
        Get
            Return cAudibleCkBx4
        End Get
    End Property
    Public Property AudibleCkBx5 As Object
        Set(value As Object)
            cAudibleCkBx5 = value
        End Set
        Get
            Return cAudibleCkBx5
        End Get
    End Property
    Public Property AudibleCkBx6 As Object
        Set(value As Object)
            cAudibleCkBx6 = value
        End Set
        Get
            Return cAudibleCkBx6
        End Get
    End Property
    Public Property AudibleCkBx7 As Object
        Set(value As Object)
            cAudibleCkBx7 = value
        End Set
        Get
            Return cAudibleCkBx7
        End Get
    End Property
    Public Property AudibleCkBx8 As Object
        Set(value As Object)
            cAudibleCkBx8 = value
        End Set
        Get
            Return cAudibleCkBx8
        End Get
    End Property
    ''' <summary>
    ''' The database name and ConnectString are stored separately. Changing the name does not
    ''' rebuild or edit the connect string, and changing the connect string does not update the
    ''' name, so the two can drift apart unless the caller updates both.
    ''' </summary>
    Public Property DatabaseName As Object
        Set(value As Object)
            cDatabaseName = value
        End Set
        Get
            Return cDatabaseName
        End Get
    End Property
    ''' <summary>
    ''' Held as an untyped value with no parsing. Nothing here opens, tests or validates a
    ''' connection when the value is assigned.
    ''' </summary>
    Public Property ConnectString As Object
        Set(value As Object)
            cConnectString = value
        End Set
        Get
            Return cConnectString
        End Get
    End Property
    ''' <summary>
    ''' These flags use two-digit numbers from 11 to 14, 21 to 24, 31 to 34 and 41 to 44, which
    ''' makes sixteen properties. There are no 15, 20 or similar members, so code that loops over
    ''' the digits has to stay within those four groups of four.
    ''' </summary>
    Public Property AinPenCkBx11 As Object
        Set(value As Object)
            cAinPenCkBx11 = value
        End Set
        Get
            Return cAinPenCkBx11
        End Get
    End Property
    Public Property AinPenCkBx12 As Object
        Set(value As Object)
            cAinPenCkBx12 = value
        End Set
        Get
            Return cAinPenCkBx12
        End Get
    End Property
    Public Property AinPenCkBx13 As Object
        Set(value As Object)
            cAinPenCkBx13 = value
        End Set
        Get
            Return cAinPenCkBx13
        End Get
    End Property
    Public Property AinPenCkBx14 As Object
        Set(value As Object)
            cAinPenCkBx14 = value
        End Set
        Get
            Return cAinPenCkBx14
        End Get
    End Property
    Public Property AinPenCkBx21 As Object
        Set(value As Object)
            cAinPenCkBx21 = value
        End Set
        Get
            Return cAinPenCkBx21
        End Get
    End Property
    ''' <summary>
    ''' AinPenCkBx23 is declared before AinPenCkBx22. Declaration order has no effect on how the
    ''' properties behave or how they are accessed by name.
    ''' </summary>
    Public Property AinPenCkBx23 As Object
        Set(value As Object)
            cAinPenCkBx23 = value
        End Set
        Get
            Return cAinPenCkBx23
        End Get
    End Property
    Public Property AinPenCkBx22 As Object
        Set(value As Object)
            cAinPenCkBx22 = value
        End Set
        Get
            Return cAinPenCkBx22
        End Get
    End Property
    Public Property AinPenCkBx24 As Object
        Set(value As Object)
            cAinPenCkBx24 = value
        End Set
        Get
            Return cAinPenCkBx24
        End Get
    End Property
    Public Property AinPenCkBx31 As Object
        Set(value As Object)
            cAinPenCkBx31 = value
        End Set
        Get
            Return cAinPenCkBx31
        End Get
    End Property
    Public Property AinPenCkBx32 As Object
        Set(value As Object)
            cAinPenCkBx32 = value
        End Set
        Get
            Return cAinPenCkBx32
        End Get
    End Property
    Public Property AinPenCkBx33 As Object
        Set(value As Object)
            cAinPenCkBx33 = value
        End Set
        Get
            Return cAinPenCkBx33
        End Get
    End Property
    Public Property AinPenCkBx34 As Object
        Set(value As Object)
            cAinPenCkBx34 = value
        End Set
        Get
            Return cAinPenCkBx34
        End Get
    End Property
    Public Property AinPenCkBx41 As Object
        Set(value As Object)
            cAinPenCkBx41 = value
        End Set
        Get
            Return cAinPenCkBx41
        End Get
    End Property
    Public Property AinPenCkBx42 As Object
        Set(value As Object)
            cAinPenCkBx42 = value
        End Set
        Get
            Return cAinPenCkBx42
        End Get
    End Property
    Public Property AinPenCkBx43 As Object
        Set(value As Object)
            cAinPenCkBx43 = value
        End Set
        Get
            Return cAinPenCkBx43
        End Get
    End Property
    Public Property AinPenCkBx44 As Object
        Set(value As Object)
            cAinPenCkBx44 = value
        End Set
        Get
            Return cAinPenCkBx44
        End Get
    End Property

    ''' <summary>
    ''' Stored without any check against a list of allowed values. Changing it does not reset any
    ''' communication or pen value.
    ''' </summary>
    Public Property ManufacturerType As Object
        Set(value As Object)
            cManufacturerType = value
        End Set
        Get
            Return cManufacturerType
        End Get
    End Property

    ''' <summary>
    ''' Despite the name, this property has a public setter like every other property here, so
    ''' callers can overwrite it at any time. The name itself imposes no restriction on writes.
    ''' </summary>
    Public Property ReadOnly1 As Object
        Set(value As Object)
            cReadOnly1 = value
        End Set
        Get
            Return cReadOnly1
        End Get
    End Property
    Public Property ReadOnly2 As Object
        Set(value As Object)
            cReadOnly2 = value
        End Set
        Get
            Return cReadOnly2
        End Get
    End Property
    Public Property ReadOnly3 As Object
        Set(value As Object)
            cReadOnly3 = value
        End Set
        Get
            Return cReadOnly3
        End Get
    End Property
    Public Property ReadOnly4 As Object
        Set(value As Object)
            cReadOnly4 = value
        End Set
        Get
            Return cReadOnly4
        End Get
    End Property
    Public Property ReadOnly5 As Object
        Set(value As Object)
            cReadOnly5 = value
        End Set
        Get
            Return cReadOnly5
        End Get
    End Property
    Public Property ReadOnly6 As Object
        Set(value As Object)
            cReadOnly6 = value
        End Set
        Get
            ' Last of the six numbered ReadOnly properties, which are all writable in the same way
            ' as ReadOnly1.
            Return cReadOnly6
        End Get
    End Property
#End Region

End Class
