' Holds position and font-size values for the AinUnit entries, plus fast-trend chart, batch,
' database login, alarm, auto-save, MCT4, monitor and soak settings, as a flat set of Object-typed
' properties that each wrap one c-prefixed field of the same class. Every setter converts the
' incoming Object once before storing it, using CInt, CStr, CBool or CType to a String array, so a
' value that cannot be converted fails when it is assigned rather than when the setting is later
' read. Every getter returns its field typed as Object, so callers convert it again before using
' it as a number, flag or text. No property reads or writes any field but its own, so the
' properties can be set and read in any order and share no state beyond their individual fields.
Partial Public Class SetupInfo
    'this is for folder name of auto pdf timer

    Public Property AinUnitTopPos41() As Object
        Get
            ' The getter does no conversion and hands the stored value back boxed as Object, so a
            ' caller compiled under Option Strict On must convert it, for example with CInt,
            ' before doing arithmetic such as adding an offset to the top position.
            Return cAinUnitTopPos41
        End Get
        Set(ByVal value As Object)
            ' CInt rounds to the nearest whole number, sending halves to the even neighbour, so
            ' 20.5 stores 20 and 21.5 stores 22. A numeric string such as "150" is accepted, a
            ' non-numeric string throws InvalidCastException, a value outside the Int32 range
            ' throws OverflowException, and Nothing stores 0. The same rules hold for every CInt
            ' setter in this class.
            cAinUnitTopPos41 = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Because the font size passes through CInt, a fractional size cannot be kept: by the
    ''' round-half-to-even rule 8.5 is stored as 8 and 9.5 as 10.
    ''' </summary>
    Public Property AinUnitFontSize41() As Object
        Get
            Return cAinUnitFontSize41
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize41 = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The LeftPos, TopPos and FontSize properties repeat as triples for the suffixes up to 44,
    ''' then 51 to 54 and 61 to 64. Each triple has its own fields, so changing one unit's position
    ''' never moves another, and adding a unit means adding all three properties and their fields
    ''' with the same CInt setter.
    ''' </summary>
    Public Property AinUnitLeftPos42() As Object
        Get
            Return cAinUnitLeftPos42
        End Get
        Set(ByVal value As Object)
            ' No range check is made on the position, so a negative left position such as -10, or
            ' one far larger than any display, is stored unchanged.
            cAinUnitLeftPos42 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos42() As Object
        Get
            Return cAinUnitTopPos42
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos42 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize42() As Object
        Get
            Return cAinUnitFontSize42
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize42 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos43() As Object
        Get
            Return cAinUnitLeftPos43
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos43 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos43() As Object
        Get
            Return cAinUnitTopPos43
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos43 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize43() As Object
        Get
            Return cAinUnitFontSize43
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize43 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos44() As Object
        Get
            Return cAinUnitLeftPos44
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos44 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos44() As Object
        Get
            Return cAinUnitTopPos44
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos44 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize44() As Object
        Get
            Return cAinUnitFontSize44
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize44 = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The 51-suffix block follows the same pattern as the 4x block. The two-digit suffix exists
    ''' only in the property names, and nothing in this class maps it to an index, so code that
    ''' handles many units must name each property explicitly or reach them by reflection.
    ''' </summary>
    Public Property AinUnitLeftPos51() As Object
        Get
            Return cAinUnitLeftPos51
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos51 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos51() As Object
        Get
            Return cAinUnitTopPos51
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos51 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize51() As Object
        Get
            Return cAinUnitFontSize51
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize51 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos52() As Object
        Get
            Return cAinUnitLeftPos52
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos52 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos52() As Object
        Get
            Return cAinUnitTopPos52
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos52 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize52() As Object
        Get
            Return cAinUnitFontSize52
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize52 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos53() As Object
        Get
            Return cAinUnitLeftPos53
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos53 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos53() As Object
        Get
            Return cAinUnitTopPos53
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos53 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize53() As Object
        Get
            Return cAinUnitFontSize53
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize53 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos54() As Object
        Get
            Return cAinUnitLeftPos54
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos54 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos54() As Object
        Get
            Return cAinUnitTopPos54
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos54 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize54() As Object
        Get
            Return cAinUnitFontSize54
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize54 = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The 6x block repeats the same integer triples. A string such as "12" supplied to any of
    ''' these setters is stored as the number 12.
    ''' </summary>
    Public Property AinUnitLeftPos61() As Object
        Get
            Return cAinUnitLeftPos61
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos61 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos61() As Object
        Get
            Return cAinUnitTopPos61
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos61 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize61() As Object
        Get
            Return cAinUnitFontSize61
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize61 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos62() As Object
        Get
            Return cAinUnitLeftPos62
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos62 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos62() As Object
        Get
            Return cAinUnitTopPos62
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos62 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize62() As Object
        Get
            Return cAinUnitFontSize62
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize62 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos63() As Object
        Get
            Return cAinUnitLeftPos63
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos63 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos63() As Object
        Get
            Return cAinUnitTopPos63
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos63 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize63() As Object
        Get
            Return cAinUnitFontSize63
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize63 = CInt(value)
        End Set
    End Property

    Public Property AinUnitLeftPos64() As Object
        Get
            Return cAinUnitLeftPos64
        End Get
        Set(ByVal value As Object)
            cAinUnitLeftPos64 = CInt(value)
        End Set
    End Property

    Public Property AinUnitTopPos64() As Object
        Get
            Return cAinUnitTopPos64
        End Get
        Set(ByVal value As Object)
            cAinUnitTopPos64 = CInt(value)
        End Set
    End Property

    Public Property AinUnitFontSize64() As Object
        Get
            Return cAinUnitFontSize64
        End Get
        Set(ByVal value As Object)
            cAinUnitFontSize64 = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The F4TName position and size use the same integer conversion as the AinUnit triples, so a
    ''' string "35" from a text entry stores 35, while "35px" throws InvalidCastException.
    ''' </summary>
    Public Property F4TNameLeftPos() As Object
        Get
            Return cF4TNameLeftPos
        End Get
        Set(ByVal value As Object)
            cF4TNameLeftPos = CInt(value)
        End Set
    End Property

    Public Property F4TNameTopPos() As Object
        Get
            Return cF4TNameTopPos
        End Get
        Set(ByVal value As Object)
            cF4TNameTopPos = CInt(value)
        End Set
    End Property

    Public Property F4TNameFontSize() As Object
        Get
            Return cF4TNameFontSize
        End Get
        Set(ByVal value As Object)
            cF4TNameFontSize = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The fast-axis font is kept as text through CStr rather than as a font object, so the
    ''' caller's string is stored verbatim, and a Boolean passed in by mistake is stored as "True"
    ''' instead of being rejected.
    ''' </summary>
    Public Property XFastAxisFont() As Object
        Get
            Return cXFastAxisFont
        End Get
        Set(ByVal value As Object)
            cXFastAxisFont = CStr(value)
        End Set
    End Property

    Public Property YFastAxisFont() As Object
        Get
            Return cYFastAxisFont
        End Get
        Set(ByVal value As Object)
            cYFastAxisFont = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Axis colours are likewise stored as strings, so two spellings of the same colour count as
    ''' different values, and no check here confirms that the text names a real colour.
    ''' </summary>
    Public Property XFastAxisColor() As Object
        Get
            Return cXFastAxisColor
        End Get
        Set(ByVal value As Object)
            cXFastAxisColor = CStr(value)
        End Set
    End Property

    Public Property YFastAxisColor() As Object
        Get
            Return cYFastAxisColor
        End Get
        Set(ByVal value As Object)
            cYFastAxisColor = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' YFastaxisMaxL and YFastaxisMinL are stored as strings, so the setters neither parse them as
    ''' numbers nor compare them. A maximum of "10" with a minimum of "50" is accepted as is, and a
    ''' numeric 0.25 is stored as its text form "0.25".
    ''' </summary>
    Public Property YFastaxisMaxL() As Object
        Get
            Return cYFastaxisMaxL
        End Get
        Set(ByVal value As Object)
            cYFastaxisMaxL = CStr(value)
        End Set
    End Property

    Public Property YFastaxisMinL() As Object
        Get
            Return cYFastaxisMinL
        End Get
        Set(ByVal value As Object)
            cYFastaxisMinL = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' FastColor1 to FastColor4 are four independent string slots. Their number exists only in the
    ''' name, so each one is read and written on its own.
    ''' </summary>
    Public Property FastColor1() As Object
        Get
            Return cFastColor1
        End Get
        Set(ByVal value As Object)
            cFastColor1 = CStr(value)
        End Set
    End Property

    Public Property FastColor2() As Object
        Get
            Return cFastColor2
        End Get
        Set(ByVal value As Object)
            cFastColor2 = CStr(value)
        End Set
    End Property

    Public Property FastColor3() As Object
        Get
            Return cFastColor3
        End Get
        Set(ByVal value As Object)
            cFastColor3 = CStr(value)
        End Set
    End Property

    Public Property FastColor4() As Object
        Get
            Return cFastColor4
        End Get
        Set(ByVal value As Object)
            cFastColor4 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' CBool maps numeric 0 to False and any other number to True. It accepts "True" or "False" in
    ''' any letter case and numeric strings such as "0", throws InvalidCastException on text like
    ''' "yes", and stores False for Nothing. These rules apply to every CBool setter in the class.
    ''' </summary>
    Public Property FastPenCkBx1() As Object
        Get
            Return cFastPenCkBx1
        End Get
        Set(ByVal value As Object)
            cFastPenCkBx1 = CBool(value)
        End Set
    End Property

    Public Property FastPenCkBx2() As Object
        Get
            Return cFastPenCkBx2
        End Get
        Set(ByVal value As Object)
            cFastPenCkBx2 = CBool(value)
        End Set
    End Property

    Public Property FastPenCkBx3() As Object
        Get
            Return cFastPenCkBx3
        End Get
        Set(ByVal value As Object)
            cFastPenCkBx3 = CBool(value)
        End Set
    End Property

    Public Property FastPenCkBx4() As Object
        Get
            Return cFastPenCkBx4
        End Get
        Set(ByVal value As Object)
            cFastPenCkBx4 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The sample rate is stored as a string, not a number, so "100" and "100.0" are kept as
    ''' different values, and a non-numeric entry such as "fast" is accepted without error.
    ''' </summary>
    Public Property FastSampleRateValue() As Object
        Get
            Return cFastSampleRateValue
        End Get
        Set(ByVal value As Object)
            cFastSampleRateValue = CStr(value)
        End Set
    End Property

    Public Property FastAxisTitleL() As Object
        Get
            Return cFastAxisTitleL
        End Get
        Set(ByVal value As Object)
            cFastAxisTitleL = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' FastTrendEnableFlag goes through CBool, so a Boolean or the text "True" both enable it, and
    ''' so does an integer 1, because any non-zero number converts to True.
    ''' </summary>
    Public Property FastTrendEnableFlag() As Object
        Get
            Return cFastTrendEnableFlag
        End Get
        Set(ByVal value As Object)
            cFastTrendEnableFlag = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' ProductID1 and ProductID2 are separate strings. A numeric ID such as 42 is stored as "42",
    ''' so comparisons against the stored value are string comparisons.
    ''' </summary>
    Public Property ProductID1() As Object
        Get
            Return cProductID1
        End Get
        Set(ByVal value As Object)
            cProductID1 = CStr(value)
        End Set
    End Property

    Public Property ProductID2() As Object
        Get
            Return cProductID2
        End Get
        Set(ByVal value As Object)
            cProductID2 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' ScanInputSelect6 and ScanInputChkBx6 are independent fields, so setting the check-box flag
    ''' to False leaves the stored selection text untouched.
    ''' </summary>
    Public Property ScanInputSelect6() As Object
        Get
            Return cScanInputSelect6
        End Get
        Set(ByVal value As Object)
            cScanInputSelect6 = CStr(value)
        End Set
    End Property

    Public Property ScanInputChkBx6() As Object
        Get
            Return cScanInputChkBx6
        End Get
        Set(ByVal value As Object)
            cScanInputChkBx6 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The group profile name is stored exactly as CStr produces it, with no trimming or validation
    ''' of its characters.
    ''' </summary>
    Public Property GroupProfileName() As Object
        Get
            Return cGroupProfileName
        End Get
        Set(ByVal value As Object)
            cGroupProfileName = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' AnalogScale and InputScale are whole numbers after CInt, so a scale of 2.5 is stored as 2
    ''' and 3.5 as 4. Nothing here stops zero or a negative scale from being stored.
    ''' </summary>
    Public Property AnalogScale() As Object
        Get
            Return cAnalogScale
        End Get
        Set(ByVal value As Object)
            cAnalogScale = CInt(value)
        End Set
    End Property

    Public Property InputScale() As Object
        Get
            Return cInputScale
        End Get
        Set(ByVal value As Object)
            cInputScale = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' Batch table names are stored with no trimming or validation, so a trailing space, as in
    ''' "Batches ", stays part of the stored name.
    ''' </summary>
    Public Property BatchTable() As Object
        Get
            Return cBatchTable
        End Get
        Set(ByVal value As Object)
            cBatchTable = CStr(value)
        End Set
    End Property

    Public Property BatchInputTable() As Object
        Get
            Return cBatchInputTable
        End Get
        Set(ByVal value As Object)
            cBatchInputTable = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' The five column-name slots, numbered 0 to 4, are separate fields rather than an array, so
    ''' there is no count to read, and code needing all of them reads BatchCol0 through BatchCol4
    ''' one at a time.
    ''' </summary>
    Public Property BatchCol0() As Object
        Get
            Return cBatchCol0
        End Get
        Set(ByVal value As Object)
            cBatchCol0 = CStr(value)
        End Set
    End Property

    Public Property BatchCol1() As Object
        Get
            Return cBatchCol1
        End Get
        Set(ByVal value As Object)
            cBatchCol1 = CStr(value)
        End Set
    End Property

    Public Property BatchCol2() As Object
        Get
            Return cBatchCol2
        End Get
        Set(ByVal value As Object)
            cBatchCol2 = CStr(value)
        End Set
    End Property

    Public Property BatchCol3() As Object
        Get
            Return cBatchCol3
        End Get
        Set(ByVal value As Object)
            cBatchCol3 = CStr(value)
        End Set
    End Property

    Public Property BatchCol4() As Object
        Get
            Return cBatchCol4
        End Get
        Set(ByVal value As Object)
            cBatchCol4 = CStr(value)
        End Set
    End Property

    Public Property ProductTable() As Object
        Get
            Return cProductTable
        End Get
        Set(ByVal value As Object)
            cProductTable = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' ClearFieldsCkBx is a plain CBool flag, stored independently of every other setting.
    ''' </summary>
    Public Property ClearFieldsCkBx() As Object
        Get
            Return cClearFieldsCkBx
        End Get
        Set(ByVal value As Object)
            cClearFieldsCkBx = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the stored array reference itself, so a caller that changes an element of
    ''' the returned array changes what this object holds.
    ''' </summary>
    Public Property JoinedProfiles() As Object
        Get
            Return cJoinedProfiles
        End Get
        Set(ByVal value As Object)
            ' CType only succeeds if the value is already a String array: a List(Of String), or an
            ' Object array holding strings, throws InvalidCastException, while Nothing is stored
            ' as Nothing. The array reference is kept as given, so the caller and this object
            ' share the same array.
            cJoinedProfiles = CType(value, String())
        End Set
    End Property

    Public Property JoinProfileCkBx() As Object
        Get
            Return cJoinProfileCkBx
        End Get
        Set(ByVal value As Object)
            cJoinProfileCkBx = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' AnalogNode, BatchNode, BatchInputNode, BatchMapNode and BatchSetupNode are five separate
    ''' Booleans, so any combination of them, including all True or all False, can be stored.
    ''' </summary>
    Public Property AnalogNode() As Object
        Get
            Return cAnalogNode
        End Get
        Set(ByVal value As Object)
            cAnalogNode = CBool(value)
        End Set
    End Property

    Public Property BatchNode() As Object
        Get
            Return cBatchNode
        End Get
        Set(ByVal value As Object)
            cBatchNode = CBool(value)
        End Set
    End Property

    Public Property BatchInputNode() As Object
        Get
            Return cBatchInputNode
        End Get
        Set(ByVal value As Object)
            cBatchInputNode = CBool(value)
        End Set
    End Property

    Public Property BatchMapNode() As Object
        Get
            Return cBatchMapNode
        End Get
        Set(ByVal value As Object)
            cBatchMapNode = CBool(value)
        End Set
    End Property

    Public Property BatchSetupNode() As Object
        Get
            Return cBatchSetupNode
        End Get
        Set(ByVal value As Object)
            cBatchSetupNode = CBool(value)
        End Set
    End Property

    Public Property DBPassword() As Object
        Get
            Return cDBPassword
        End Get
        Set(ByVal value As Object)
            cDBPassword = CStr(value)
        End Set
    End Property

    Public Property DBUsername() As Object
        Get
            Return cDBUsername
        End Get
        Set(ByVal value As Object)
            cDBUsername = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' LoginDBCkBx is stored independently of DBUsername and DBPassword, and setting it does not
    ''' check whether either string has been assigned.
    ''' </summary>
    Public Property LoginDBCkBx() As Object
        Get
            Return cLoginDBCkBx
        End Get
        Set(ByVal value As Object)
            cLoginDBCkBx = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The number of copies is stored as text through CStr, so an integer 2 becomes "2", and a
    ''' non-numeric value such as "two" is accepted here without error.
    ''' </summary>
    Public Property PrintCopies() As Object
        Get
            Return cPrintCopies
        End Get
        Set(ByVal value As Object)
            cPrintCopies = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' The left and right auto-scale flags are separate fields, so either one can be True while the
    ''' other is False.
    ''' </summary>
    Public Property LAutoScale() As Object
        Get
            Return cLAutoScale
        End Get
        Set(ByVal value As Object)
            cLAutoScale = CBool(value)
        End Set
    End Property

    Public Property RAutoScale() As Object
        Get
            Return cRAutoScale
        End Get
        Set(ByVal value As Object)
            cRAutoScale = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' AlarmName1 to AlarmName8 and AlarmUsed1 to AlarmUsed8 pair up by number only in their names.
    ''' The setters do not tie them together, so a name can be stored for an alarm whose used flag
    ''' is False, and the reverse.
    ''' </summary>
    Public Property AlarmName1() As Object
        Get
            Return cAlarmName1
        End Get
        Set(ByVal value As Object)
            cAlarmName1 = CStr(value)
        End Set
    End Property

    Public Property AlarmName2() As Object
        Get
            Return cAlarmName2
        End Get
        Set(ByVal value As Object)
            cAlarmName2 = CStr(value)
        End Set
    End Property

    Public Property AlarmName3() As Object
        Get
            Return cAlarmName3
        End Get
        Set(ByVal value As Object)
            cAlarmName3 = CStr(value)
        End Set
    End Property

    Public Property AlarmName4() As Object
        Get
            Return cAlarmName4
        End Get
        Set(ByVal value As Object)
            cAlarmName4 = CStr(value)
        End Set
    End Property

    Public Property AlarmName5() As Object
        Get
            Return cAlarmName5
        End Get
        Set(ByVal value As Object)
            cAlarmName5 = CStr(value)
        End Set
    End Property

    Public Property AlarmName6() As Object
        Get
            Return cAlarmName6
        End Get
        Set(ByVal value As Object)
            cAlarmName6 = CStr(value)
        End Set
    End Property

    Public Property AlarmName7() As Object
        Get
            Return cAlarmName7
        End Get
        Set(ByVal value As Object)
            cAlarmName7 = CStr(value)
        End Set
    End Property

    Public Property AlarmName8() As Object
        Get
            Return cAlarmName8
        End Get
        Set(ByVal value As Object)
            cAlarmName8 = CStr(value)
        End Set
    End Property

    Public Property AlarmUsed1() As Object
        Get
            Return cAlarmUsed1
        End Get
        Set(ByVal value As Object)
            cAlarmUsed1 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed2() As Object
        Get
            Return cAlarmUsed2
        End Get
        Set(ByVal value As Object)
            cAlarmUsed2 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed3() As Object
        Get
            Return cAlarmUsed3
        End Get
        Set(ByVal value As Object)
            cAlarmUsed3 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed4() As Object
        Get
            Return cAlarmUsed4
        End Get
        Set(ByVal value As Object)
            cAlarmUsed4 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed5() As Object
        Get
            Return cAlarmUsed5
        End Get
        Set(ByVal value As Object)
            cAlarmUsed5 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed6() As Object
        Get
            Return cAlarmUsed6
        End Get
        Set(ByVal value As Object)
            cAlarmUsed6 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed7() As Object
        Get
            Return cAlarmUsed7
        End Get
        Set(ByVal value As Object)
            cAlarmUsed7 = CBool(value)
        End Set
    End Property

    Public Property AlarmUsed8() As Object
        Get
            Return cAlarmUsed8
        End Get
        Set(ByVal value As Object)
            cAlarmUsed8 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The high and low band tolerance flags exist for bands 1 and 2 as four independent Booleans,
    ''' so high and low can be switched separately for each band.
    ''' </summary>
    Public Property HighBandTolCkBx1() As Object
        Get
            Return cHighBandTolCkBx1
        End Get
        Set(ByVal value As Object)
            cHighBandTolCkBx1 = CBool(value)
        End Set
    End Property

    Public Property LowBandTolCkBx1() As Object
        Get
            Return cLowBandTolCkBx1
        End Get
        Set(ByVal value As Object)
            cLowBandTolCkBx1 = CBool(value)
        End Set
    End Property

    Public Property HighBandTolCkBx2() As Object
        Get
            Return cHighBandTolCkBx2
        End Get
        Set(ByVal value As Object)
            cHighBandTolCkBx2 = CBool(value)
        End Set
    End Property

    Public Property LowBandTolCkBx2() As Object
        Get
            Return cLowBandTolCkBx2
        End Get
        Set(ByVal value As Object)
            cLowBandTolCkBx2 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' AutoSaveFreq and AutoSaveTime go through CInt without a range check, so 0 or a negative
    ''' number is stored as given, and a fractional 7.5 is stored as 8.
    ''' </summary>
    Public Property AutoSaveFreq() As Object
        Get
            Return cAutoSaveFreq
        End Get
        Set(ByVal value As Object)
            cAutoSaveFreq = CInt(value)
        End Set
    End Property

    Public Property AutoSaveTime() As Object
        Get
            Return cAutoSaveTime
        End Get
        Set(ByVal value As Object)
            cAutoSaveTime = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' The AutoSave flag is stored apart from the frequency and time, so it can be True whatever
    ''' those two numbers hold.
    ''' </summary>
    Public Property AutoSave() As Object
        Get
            Return cAutoSave
        End Get
        Set(ByVal value As Object)
            cAutoSave = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' MCT4Config is a whole number after CInt, so the string "3" stores 3, and "3.5" stores 4 by
    ''' the round-half-to-even rule.
    ''' </summary>
    Public Property MCT4Config() As Object
        Get
            Return cMCT4Config
        End Get
        Set(ByVal value As Object)
            cMCT4Config = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' This property is named MCTLimit but reads and writes the field cMCT4Limit, so a search for
    ''' the property by its field name will not find it. Its value is a Boolean after CBool.
    ''' </summary>
    Public Property MCTLimit() As Object
        Get
            Return cMCT4Limit
        End Get
        Set(ByVal value As Object)
            cMCT4Limit = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The ramp and dwell units are stored as integers, so each one holds a whole number, and a
    ''' value of 1.5 passed in becomes 2.
    ''' </summary>
    Public Property MCT4RampUnit() As Object
        Get
            Return cMCT4RampUnit
        End Get
        Set(ByVal value As Object)
            cMCT4RampUnit = CInt(value)
        End Set
    End Property

    Public Property MCT4DwellUnit() As Object
        Get
            Return cMCT4DwellUnit
        End Get
        Set(ByVal value As Object)
            cMCT4DwellUnit = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' AnalogLoad is a CBool flag, separate from the AnalogNode flag above, so the two can differ.
    ''' </summary>
    Public Property AnalogLoad() As Object
        Get
            Return cAnalogLoad
        End Get
        Set(ByVal value As Object)
            cAnalogLoad = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' MonitorPV, MonitorTempSP and MonitorDev are stored as strings, so a numeric 98.6 becomes
    ''' "98.6". No check relates the deviation to the other two values.
    ''' </summary>
    Public Property MonitorPV() As Object
        Get
            Return cMonitorPV
        End Get
        Set(ByVal value As Object)
            cMonitorPV = CStr(value)
        End Set
    End Property

    Public Property MonitorTempSP() As Object
        Get
            Return cMonitorTempSP
        End Get
        Set(ByVal value As Object)
            cMonitorTempSP = CStr(value)
        End Set
    End Property

    Public Property MonitorDev() As Object
        Get
            Return cMonitorDev
        End Get
        Set(ByVal value As Object)
            cMonitorDev = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' MonitorAudible follows the CBool rules, so the number 0 turns it off and any other number
    ''' turns it on.
    ''' </summary>
    Public Property MonitorAudible() As Object
        Get
            Return cMonitorAudible
        End Get
        Set(ByVal value As Object)
            cMonitorAudible = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' The monitor units are stored as free text, so any string, including an empty one, is
    ''' accepted.
    ''' </summary>
    Public Property MonitorUnits() As Object
        Get
            Return cMonitorUnits
        End Get
        Set(ByVal value As Object)
            cMonitorUnits = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' MonitorLabel1 to MonitorLabel4 are four independent strings, so changing one label never
    ''' alters another.
    ''' </summary>
    Public Property MonitorLabel1() As Object
        Get
            Return cMonitorLabel1
        End Get
        Set(ByVal value As Object)
            cMonitorLabel1 = CStr(value)
        End Set
    End Property

    Public Property MonitorLabel2() As Object
        Get
            Return cMonitorLabel2
        End Get
        Set(ByVal value As Object)
            cMonitorLabel2 = CStr(value)
        End Set
    End Property

    Public Property MonitorLabel3() As Object
        Get
            Return cMonitorLabel3
        End Get
        Set(ByVal value As Object)
            cMonitorLabel3 = CStr(value)
        End Set
    End Property

    Public Property MonitorLabel4() As Object
        Get
            Return cMonitorLabel4
        End Get
        Set(ByVal value As Object)
            cMonitorLabel4 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' The path is stored as a plain string, and the setter does not check that the folder exists
    ''' or that the text is a valid path.
    ''' </summary>
    Public Property PDFTimerFolder() As Object
        Get
            Return cPDFTimerFolder
        End Get
        Set(ByVal value As Object)
            cPDFTimerFolder = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' SoakNode, SoakAddNode and SoakSetNode are three independent Booleans, separate from the
    ''' batch and analog node flags, so each can be toggled without affecting any other flag.
    ''' </summary>
    Public Property SoakNode() As Object
        Get
            Return cSoakNode
        End Get
        Set(ByVal value As Object)
            cSoakNode = CBool(value)
        End Set
    End Property

    Public Property SoakAddNode() As Object
        Get
            Return cSoakAddNode
        End Get
        Set(ByVal value As Object)
            cSoakAddNode = CBool(value)
        End Set
    End Property

    Public Property SoakSetNode() As Object
        Get
            Return cSoakSetNode
        End Get
        Set(ByVal value As Object)
            cSoakSetNode = CBool(value)
        End Set
    End Property

End Class
