' Holds a flat set of setup values as public read/write properties over backing fields, in a shape
' XmlSerializer can write and read back, since every member here has both a getter and a setter.
' Most scalar properties are typed Object. Their getters return the stored value boxed, and their
' setters coerce whatever arrives with CStr, CBool, CInt or CType before storing it, so a caller
' can pass a raw control value such as a text box's Text or a check box's Checked without casting.
' A smaller group is strongly typed (Boolean, Short, Integer, Integer()) and stores values
' unchanged. The forty String() Product properties and ComPortArray keep the caller's array
' reference. No setter validates a range or touches any field but its own, so no call order is
' required between properties.
Imports System.Xml.Serialization

Partial Public Class SetupInfo

    ''' <summary>
    ''' ReadOnly7 through ReadOnly9 accept any Object and store a Boolean through CType, which
    ''' converts exactly like CBool. True, "True" or a nonzero number give True. Nothing, "False" or
    ''' 0 give False. A string such as "yes" raises InvalidCastException before the assignment, so
    ''' the old field value survives the failed set.
    ''' </summary>
    Public Property ReadOnly7() As Object
        Get
            Return cReadOnly7
        End Get
        Set(ByVal value As Object)
            cReadOnly7 = CType(value, Boolean)
        End Set
    End Property
    ''' <summary>
    ''' The getter hands back the stored Boolean boxed as Object. Under Option Strict On, code
    ''' reading ReadOnly8 needs CBool or DirectCast before using it in a condition. When
    ''' XmlSerializer writes an Object member, it tags the element with xsi:type naming the runtime
    ''' type.
    ''' </summary>
    Public Property ReadOnly8() As Object
        Get
            Return cReadOnly8
        End Get
        Set(ByVal value As Object)
            cReadOnly8 = CType(value, Boolean)
        End Set
    End Property
    ''' <summary>
    ''' ReadOnly9 follows the same coercion. For example, setting it to the string "0" goes through
    ''' numeric parsing and stores False, while "1" stores True.
    ''' </summary>
    Public Property ReadOnly9() As Object
        Get
            Return cReadOnly9
        End Get
        Set(ByVal value As Object)
            cReadOnly9 = CType(value, Boolean)
        End Set
    End Property
    ''' <summary>
    ''' SampleRateValue is kept as text, not as a number. CStr(250) stores "250", and any conversion
    ''' back to a number is left to whoever reads the property. No range is checked here.
    ''' </summary>
    Public Property SampleRateValue() As Object
        Get
            Return cSampleRateValue
        End Get
        Set(ByVal value As Object)
            cSampleRateValue = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' DigitalInTxBx1 to DigitalInTxBx4 store strings, and DigitalInUsed1 to DigitalInUsed4 store
    ''' Boolean flags under the same suffixes 1 to 4. Nothing in these setters ties a text value to
    ''' its flag, so either can be set without the other.
    ''' </summary>
    Public Property DigitalInTxBx1() As Object
        Get
            Return cDigitalInTxBx1
        End Get

        Set(ByVal value As Object)
            ' CStr accepts numbers, Booleans and strings alike. CStr(True) stores "True" and
            ' CStr(12) stores "12", so the stored text can differ from what a user typed if a
            ' non-string is passed.
            cDigitalInTxBx1 = CStr(value)
        End Set
    End Property

    Public Property DigitalInTxBx2() As Object
        Get
            Return cDigitalInTxBx2
        End Get

        Set(ByVal value As Object)
            cDigitalInTxBx2 = CStr(value)
        End Set
    End Property

    Public Property DigitalInTxBx3() As Object
        Get
            Return cDigitalInTxBx3
        End Get

        Set(ByVal value As Object)
            cDigitalInTxBx3 = CStr(value)
        End Set
    End Property
    Public Property DigitalInTxBx4() As Object
        Get
            Return cDigitalInTxBx4
        End Get

        Set(ByVal value As Object)
            cDigitalInTxBx4 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' DigitalInUsed1 uses CType(value, Boolean). CType(1, Boolean) is True, CType(0, Boolean) is
    ''' False, and an unparseable string raises InvalidCastException.
    ''' </summary>
    Public Property DigitalInUsed1() As Object
        Get
            Return cDigitalInUsed1
        End Get

        Set(ByVal value As Object)
            ' The conversion happens before assignment, so a failed cast leaves cDigitalInUsed1 at
            ' its previous value rather than at a default.
            cDigitalInUsed1 = CType(value, Boolean)
        End Set
    End Property
    Public Property DigitalInUsed2() As Object
        Get
            Return cDigitalInUsed2
        End Get

        Set(ByVal value As Object)
            cDigitalInUsed2 = CType(value, Boolean)
        End Set
    End Property
    Public Property DigitalInUsed3() As Object
        Get
            Return cDigitalInUsed3
        End Get

        Set(ByVal value As Object)
            cDigitalInUsed3 = CType(value, Boolean)
        End Set
    End Property
    ''' <summary>
    ''' DigitalInUsed4 closes the set of four flags. There is no fifth flag matching a fifth
    ''' DigitalInTxBx property.
    ''' </summary>
    Public Property DigitalInUsed4() As Object
        Get
            Return cDigitalInUsed4
        End Get

        Set(ByVal value As Object)
            cDigitalInUsed4 = CType(value, Boolean)
        End Set
    End Property

    ''' <summary>
    ''' XmlArray names the wrapper element Product1 and XmlArrayItem names each entry "string",
    ''' giving XML like
    ''' &lt;Product1&gt;&lt;string&gt;A&lt;/string&gt;&lt;string&gt;B&lt;/string&gt;&lt;/Product1&gt;.
    ''' These names match XmlSerializer's defaults for a String() property called Product1, so
    ''' Product2 to Product40, which carry no attributes, are written in the same shape under their
    ''' own names.
    ''' </summary>
    <XmlArray("Product1")>
    <XmlArrayItem("string")>
    Public Property Product1 As String()
        Get
            Return cProduct1
        End Get
        Set(ByVal value As String())
            ' The setter stores the caller's array reference rather than a copy, so later writes
            ' to that array's elements show through Product1. Nothing is stored as Nothing, and no
            ' length is checked.
            cProduct1 = value
        End Set
    End Property
    ''' <summary>
    ''' Product2 through Product40 repeat Product1's plain reference get and set. Together with
    ''' Product1 they form forty independent arrays, with no shared length, ordering or non-empty
    ''' rule enforced between them.
    ''' </summary>
    Public Property Product2 As String()
        Get
            Return cProduct2
        End Get
        Set(ByVal value As String())
            ' Because the array is stored as is, two Product properties set from the same array
            ' object share it, and an element change made through one is seen through the other.
            cProduct2 = value
        End Set
    End Property

    Public Property Product3 As String()
        Get
            Return cProduct3
        End Get
        Set(ByVal value As String())
            cProduct3 = value
        End Set
    End Property
    Public Property Product4 As String()
        Get
            Return cProduct4
        End Get
        Set(ByVal value As String())
            cProduct4 = value
        End Set
    End Property
    Public Property Product5 As String()
        Get
            Return cProduct5
        End Get
        Set(ByVal value As String())
            cProduct5 = value
        End Set
    End Property
    Public Property Product6 As String()
        Get
            Return cProduct6
        End Get
        Set(ByVal value As String())
            cProduct6 = value
        End Set
    End Property
    Public Property Product7 As String()
        Get
            Return cProduct7
        End Get
        Set(ByVal value As String())
            cProduct7 = value
        End Set
    End Property
    Public Property Product8 As String()
        Get
            Return cProduct8
        End Get
        Set(ByVal value As String())
            cProduct8 = value
        End Set
    End Property
    Public Property Product9 As String()
        Get
            Return cProduct9
        End Get
        Set(ByVal value As String())
            cProduct9 = value
        End Set
    End Property
    Public Property Product10 As String()
        Get
            Return cProduct10
        End Get
        Set(ByVal value As String())
            cProduct10 = value
        End Set
    End Property

    ''' <summary>
    ''' Product11 follows the same pattern as the earlier Product properties. The numeric suffix is
    ''' part of the name only, and nothing here indexes these arrays by number.
    ''' </summary>
    Public Property Product11 As String()
        Get
            Return cProduct11
        End Get
        Set(ByVal value As String())
            cProduct11 = value
        End Set
    End Property
    Public Property Product12 As String()
        Get
            Return cProduct12
        End Get
        Set(ByVal value As String())
            cProduct12 = value
        End Set
    End Property
    Public Property Product13 As String()
        Get
            Return cProduct13
        End Get
        Set(ByVal value As String())
            cProduct13 = value
        End Set
    End Property
    Public Property Product14 As String()
        Get
            Return cProduct14
        End Get
        Set(ByVal value As String())
            cProduct14 = value
        End Set
    End Property
    Public Property Product15 As String()
        Get
            Return cProduct15
        End Get
        Set(ByVal value As String())
            cProduct15 = value
        End Set
    End Property
    Public Property Product16 As String()
        Get
            Return cProduct16
        End Get
        Set(ByVal value As String())
            cProduct16 = value
        End Set
    End Property
    Public Property Product17 As String()
        Get
            Return cProduct17
        End Get
        Set(ByVal value As String())
            cProduct17 = value
        End Set
    End Property
    Public Property Product18 As String()
        Get
            Return cProduct18
        End Get
        Set(ByVal value As String())
            cProduct18 = value
        End Set
    End Property
    Public Property Product19 As String()
        Get
            Return cProduct19
        End Get
        Set(ByVal value As String())
            cProduct19 = value
        End Set
    End Property
    Public Property Product20 As String()
        Get
            Return cProduct20
        End Get
        Set(ByVal value As String())
            cProduct20 = value
        End Set
    End Property

    ''' <summary>
    ''' Product21 through Product30 again pass arrays through untouched. A Nothing value set here is
    ''' still returned as Nothing by the getter.
    ''' </summary>
    Public Property Product21 As String()
        Get
            Return cProduct21
        End Get
        Set(ByVal value As String())
            cProduct21 = value
        End Set
    End Property
    Public Property Product22 As String()
        Get
            Return cProduct22
        End Get
        Set(ByVal value As String())
            cProduct22 = value
        End Set
    End Property
    Public Property Product23 As String()
        Get
            Return cProduct23
        End Get
        Set(ByVal value As String())
            cProduct23 = value
        End Set
    End Property
    Public Property Product24 As String()
        Get
            Return cProduct24
        End Get
        Set(ByVal value As String())
            cProduct24 = value
        End Set
    End Property
    Public Property Product25 As String()
        Get
            Return cProduct25
        End Get
        Set(ByVal value As String())
            cProduct25 = value
        End Set
    End Property
    Public Property Product26 As String()
        Get
            Return cProduct26
        End Get
        Set(ByVal value As String())
            cProduct26 = value
        End Set
    End Property
    Public Property Product27 As String()
        Get
            Return cProduct27
        End Get
        Set(ByVal value As String())
            cProduct27 = value
        End Set
    End Property
    Public Property Product28 As String()
        Get
            Return cProduct28
        End Get
        Set(ByVal value As String())
            cProduct28 = value
        End Set
    End Property
    Public Property Product29 As String()
        Get
            Return cProduct29
        End Get
        Set(ByVal value As String())
            cProduct29 = value
        End Set
    End Property
    Public Property Product30 As String()
        Get
            Return cProduct30
        End Get
        Set(ByVal value As String())
            cProduct30 = value
        End Set
    End Property

    ''' <summary>
    ''' Product31 onward follow the same rule. Reading a property that was never set returns
    ''' whatever the backing field was initialised to.
    ''' </summary>
    Public Property Product31 As String()
        Get
            Return cProduct31
        End Get
        Set(ByVal value As String())
            cProduct31 = value
        End Set
    End Property
    Public Property Product32 As String()
        Get
            Return cProduct32
        End Get
        Set(ByVal value As String())
            cProduct32 = value
        End Set
    End Property
    Public Property Product33 As String()
        Get
            Return cProduct33
        End Get
        Set(ByVal value As String())
            cProduct33 = value
        End Set
    End Property
    Public Property Product34 As String()
        Get
            Return cProduct34
        End Get
        Set(ByVal value As String())
            cProduct34 = value
        End Set
    End Property
    Public Property Product35 As String()
        Get
            Return cProduct35
        End Get
        Set(ByVal value As String())
            cProduct35 = value
        End Set
    End Property
    Public Property Product36 As String()
        Get
            Return cProduct36
        End Get
        Set(ByVal value As String())
            cProduct36 = value
        End Set
    End Property
    Public Property Product37 As String()
        Get
            Return cProduct37
        End Get
        Set(ByVal value As String())
            cProduct37 = value
        End Set
    End Property
    Public Property Product38 As String()
        Get
            Return cProduct38
        End Get
        Set(ByVal value As String())
            cProduct38 = value
        End Set
    End Property
    Public Property Product39 As String()
        Get
            Return cProduct39
        End Get
        Set(ByVal value As String())
            cProduct39 = value
        End Set
    End Property

    ''' <summary>
    ''' Product40 is the last array property. Adding a forty-first would need its own backing field
    ''' and property, because the arrays are separate members, not one indexed collection.
    ''' </summary>
    Public Property Product40 As String()
        Get
            Return cProduct40
        End Get
        Set(ByVal value As String())
            cProduct40 = value
        End Set
    End Property

    ''' <summary>
    ''' TrendRunFlag and BatchRunFlag are typed Boolean, so unlike the Object properties they store
    ''' the value unchanged and need no cast on read. Nothing here stops both from being True at
    ''' once.
    ''' </summary>
    Public Property TrendRunFlag() As Boolean
        Get
            Return cTrendRunFlag
        End Get
        Set(ByVal value As Boolean)
            cTrendRunFlag = value
        End Set
    End Property

    Public Property BatchRunFlag() As Boolean
        Get
            Return cBatchRunFlag
        End Get
        Set(ByVal value As Boolean)
            cBatchRunFlag = value
        End Set
    End Property

    ''' <summary>
    ''' GraphSampleRate is a Short, limited to -32768 through 32767. A caller converting a larger
    ''' Integer such as 40000 gets an OverflowException during its own conversion, before this
    ''' setter runs. The setter itself stores any Short unchanged, including zero or negative
    ''' values.
    ''' </summary>
    Public Property GraphSampleRate() As Short
        Get
            Return cGraphSampleRate
        End Get
        Set(ByVal value As Short)
            cGraphSampleRate = value
        End Set
    End Property

    ''' <summary>
    ''' ProfileUsed is a plain Boolean with no coercion. Passing it an Object needs a conversion at
    ''' the call site, unlike the Object-typed flags below.
    ''' </summary>
    Public Property ProfileUsed() As Boolean
        Get
            Return cProfileUsed
        End Get
        Set(ByVal value As Boolean)
            cProfileUsed = value
        End Set
    End Property

    ''' <summary>
    ''' RuiUsed1 is typed Boolean, while the DigitalInUsed flags are typed Object. Assigning a boxed
    ''' value here requires the caller to convert first.
    ''' </summary>
    Public Property RuiUsed1() As Boolean
        Get
            Return cRuiUsed1
        End Get
        Set(ByVal value As Boolean)
            cRuiUsed1 = value
        End Set
    End Property

    ''' <summary>
    ''' RuiOffset stores any Integer unchanged. Negative numbers and zero are accepted, since no
    ''' range is enforced.
    ''' </summary>
    Public Property RuiOffset() As Integer
        Get
            Return cRuiOffset
        End Get
        Set(ByVal value As Integer)
            cRuiOffset = value
        End Set
    End Property

    ''' <summary>
    ''' ComPortArray keeps the caller's Integer() reference. XmlSerializer writes it by default as
    ''' &lt;ComPortArray&gt;&lt;int&gt;3&lt;/int&gt;...&lt;/ComPortArray&gt;.
    ''' </summary>
    Public Property ComPortArray() As Integer()
        Get
            Return cComPortArray
        End Get
        Set(ByVal value As Integer())
            cComPortArray = value
        End Set
    End Property

    ''' <summary>
    ''' ComPortNumber is independent of ComPortArray. Nothing here requires it to be one of the
    ''' array's values, so it may hold a number the array does not contain.
    ''' </summary>
    Public Property ComPortNumber() As Integer
        Get
            Return cComPortNumber
        End Get
        Set(ByVal value As Integer)
            cComPortNumber = value
        End Set
    End Property


    ''' <summary>
    ''' ScanInputChkBx5 coerces with CBool, which gives the same results as the CType(value,
    ''' Boolean) used by ReadOnly7. For example, CBool("True") stores True and CBool(0) stores
    ''' False.
    ''' </summary>
    Public Property ScanInputChkBx5() As Object
        Get
            Return cScanInputChkBx5
        End Get
        Set(ByVal value As Object)
            cScanInputChkBx5 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' ScanInputSelect5 stores CStr of its input. Passing a selected item that is already a string
    ''' keeps it as is.
    ''' </summary>
    Public Property ScanInputSelect5() As Object
        Get
            Return cScanInputSelect5
        End Get
        Set(ByVal value As Object)
            cScanInputSelect5 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' ProductMapCkBx is a coerced flag. Nothing becomes False through CBool, so clearing it by
    ''' passing Nothing stores False.
    ''' </summary>
    Public Property ProductMapCkBx() As Object
        Get
            Return cProductMapCkBx
        End Get
        Set(ByVal value As Object)
            cProductMapCkBx = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' DBFormat is the only property here that coerces with CInt. CInt("2") stores 2, CInt(2.5)
    ''' stores 2 and CInt(3.5) stores 4, because CInt rounds halves to the even integer. CInt("abc")
    ''' throws InvalidCastException and leaves the old value.
    ''' </summary>
    Public Property DBFormat() As Object
        Get
            Return cDBFormat
        End Get
        Set(ByVal value As Object)
            cDBFormat = CInt(value)
        End Set
    End Property

    ''' <summary>
    ''' SQLServerFile is stored as plain text. CStr does not check that the text is a valid path or
    ''' name.
    ''' </summary>
    Public Property SQLServerFile() As Object
        Get
            Return cSQLServerFile
        End Get
        Set(ByVal value As Object)
            cSQLServerFile = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' SlotTxBx properties exist only for suffixes 51 to 54 and 61 to 64. SlotCkBx, Units and
    ''' AInColor, by contrast, cover suffixes 11 through 64.
    ''' </summary>
    Public Property SlotTxBx51() As Object
        Get
            Return cSlotTxBx51
        End Get
        Set(ByVal value As Object)
            cSlotTxBx51 = CStr(value)
        End Set
    End Property

    Public Property SlotTxBx52() As Object
        Get
            Return cSlotTxBx52
        End Get
        Set(ByVal value As Object)
            cSlotTxBx52 = CStr(value)
        End Set
    End Property

    Public Property SlotTxBx53() As Object
        Get
            Return cSlotTxBx53
        End Get
        Set(ByVal value As Object)
            cSlotTxBx53 = CStr(value)
        End Set
    End Property

    Public Property SlotTxBx54() As Object
        Get
            Return cSlotTxBx54
        End Get
        Set(ByVal value As Object)
            cSlotTxBx54 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' SlotTxBx61 to SlotTxBx64 mirror the 5x group, each storing CStr of its input independently.
    ''' </summary>
    Public Property SlotTxBx61() As Object
        Get
            Return cSlotTxBx61
        End Get
        Set(ByVal value As Object)
            cSlotTxBx61 = CStr(value)
        End Set
    End Property

    Public Property SlotTxBx62() As Object
        Get
            Return cSlotTxBx62
        End Get
        Set(ByVal value As Object)
            cSlotTxBx62 = CStr(value)
        End Set
    End Property

    Public Property SlotTxBx63() As Object
        Get
            Return cSlotTxBx63
        End Get
        Set(ByVal value As Object)
            cSlotTxBx63 = CStr(value)
        End Set
    End Property
    Public Property SlotTxBx64() As Object
        Get
            Return cSlotTxBx64
        End Get
        Set(ByVal value As Object)
            cSlotTxBx64 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' PidSetsNode is a coerced Boolean. Like ReportNode, ViewReportNode and ConfigReportNode
    ''' further down, it returns the boxed Boolean through an Object getter.
    ''' </summary>
    Public Property PidSetsNode() As Object
        Get
            Return cPidSetsNode
        End Get
        Set(ByVal value As Object)
            cPidSetsNode = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' GraphBackColor and GridLineColor are stored as strings, not Color values. Passing a Color
    ''' structure itself to CStr raises InvalidCastException, so callers must hand over a text form,
    ''' and turning that text back into a color happens wherever these properties are read.
    ''' </summary>
    Public Property GraphBackColor() As Object
        Get
            Return cGraphBackColor
        End Get
        Set(ByVal value As Object)
            cGraphBackColor = CStr(value)
        End Set
    End Property

    Public Property GridLineColor() As Object
        Get
            Return cGridLineColor
        End Get
        Set(ByVal value As Object)
            cGridLineColor = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' CASInnerName1 and CASInnerName2 store CStr of their input, with no check on length or
    ''' content.
    ''' </summary>
    Public Property CASInnerName1() As Object
        Get
            Return cCASInnerName1
        End Get
        Set(ByVal value As Object)
            cCASInnerName1 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' This property reads and writes cCasInnerName2. Visual Basic identifiers are
    ''' case-insensitive, so that spelling and cCASInnerName2 name the same field.
    ''' </summary>
    Public Property CASInnerName2() As Object
        Get
            Return cCasInnerName2
        End Get
        Set(ByVal value As Object)
            cCasInnerName2 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' CascadeUsed1 and CascadeUsed2 are coerced flags. Neither setter looks at the CASInnerName
    ''' values, so a flag can be True while its name is empty.
    ''' </summary>
    Public Property CascadeUsed1() As Object
        Get
            Return cCascadeUsed1
        End Get
        Set(ByVal value As Object)
            cCascadeUsed1 = CBool(value)
        End Set
    End Property
    Public Property CascadeUsed2() As Object
        Get
            Return cCascadeUsed2
        End Get
        Set(ByVal value As Object)
            cCascadeUsed2 = CBool(value)
        End Set
    End Property
    ''' <summary>
    ''' Loop1 to Loop4, LoopType1 to LoopType4 and LoopUnits1 to LoopUnits4 are three parallel
    ''' string sets sharing suffixes 1 to 4. Nothing enforces that a type or units value is set when
    ''' its matching Loop value is.
    ''' </summary>
    Public Property Loop1() As Object
        Get
            Return cLoop1
        End Get
        Set(ByVal value As Object)
            cLoop1 = CStr(value)
        End Set
    End Property
    Public Property Loop2() As Object
        Get
            Return cLoop2
        End Get
        Set(ByVal value As Object)
            cLoop2 = CStr(value)
        End Set
    End Property
    Public Property Loop3() As Object
        Get
            Return cLoop3
        End Get
        Set(ByVal value As Object)
            cLoop3 = CStr(value)
        End Set
    End Property
    Public Property Loop4() As Object
        Get
            Return cLoop4
        End Get
        Set(ByVal value As Object)
            cLoop4 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' LoopType1 is stored as free text through CStr, not as an enumeration, so any string is
    ''' accepted.
    ''' </summary>
    Public Property LoopType1() As Object
        Get
            Return cLoopType1
        End Get
        Set(ByVal value As Object)
            cLoopType1 = CStr(value)
        End Set
    End Property
    Public Property LoopType2() As Object
        Get
            Return cLoopType2
        End Get
        Set(ByVal value As Object)
            cLoopType2 = CStr(value)
        End Set
    End Property
    Public Property LoopType3() As Object
        Get
            Return cLoopType3
        End Get
        Set(ByVal value As Object)
            cLoopType3 = CStr(value)
        End Set
    End Property
    Public Property LoopType4() As Object
        Get
            Return cLoopType4
        End Get
        Set(ByVal value As Object)
            cLoopType4 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' LoopUnits1 keeps whatever text is passed. CStr(5) would store "5" rather than reject a
    ''' number.
    ''' </summary>
    Public Property LoopUnits1() As Object
        Get
            Return cLoopUnits1
        End Get
        Set(ByVal value As Object)
            cLoopUnits1 = CStr(value)
        End Set
    End Property
    Public Property LoopUnits2() As Object
        Get
            Return cLoopUnits2
        End Get
        Set(ByVal value As Object)
            cLoopUnits2 = CStr(value)
        End Set
    End Property
    Public Property LoopUnits3() As Object
        Get
            Return cLoopUnits3
        End Get
        Set(ByVal value As Object)
            cLoopUnits3 = CStr(value)
        End Set
    End Property
    Public Property LoopUnits4() As Object
        Get
            Return cLoopUnits4
        End Get
        Set(ByVal value As Object)
            cLoopUnits4 = CStr(value)
        End Set
    End Property
    ''' <summary>
    ''' ReportNode, ViewReportNode and ConfigReportNode are three independent coerced flags. Setting
    ''' one does not change the others.
    ''' </summary>
    Public Property ReportNode() As Object
        Get
            Return cReportNode
        End Get
        Set(ByVal value As Object)
            cReportNode = CBool(value)
        End Set
    End Property

    Public Property ViewReportNode() As Object
        Get
            Return cViewReportNode
        End Get
        Set(ByVal value As Object)
            cViewReportNode = CBool(value)
        End Set
    End Property

    Public Property ConfigReportNode() As Object
        Get
            Return cConfigReportNode
        End Get
        Set(ByVal value As Object)
            cConfigReportNode = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' PV1Name and PV2Name store CStr of their input and do not trim or validate the text.
    ''' </summary>
    Public Property PV1Name() As Object
        Get
            Return cPV1Name
        End Get
        Set(ByVal value As Object)
            cPV1Name = CStr(value)
        End Set
    End Property

    Public Property PV2Name() As Object
        Get
            Return cPV2Name
        End Get
        Set(ByVal value As Object)
            cPV2Name = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' LP1CkBx to LP4CkBx are coerced flags with suffixes 1 to 4. They share those suffixes with
    ''' the Loop properties, but no setter links them.
    ''' </summary>
    Public Property LP1CkBx() As Object
        Get
            Return cLP1CkBx
        End Get
        Set(ByVal value As Object)
            cLP1CkBx = CBool(value)
        End Set
    End Property

    Public Property LP2CkBx() As Object
        Get
            Return cLP2CkBx
        End Get
        Set(ByVal value As Object)
            cLP2CkBx = CBool(value)
        End Set
    End Property

    Public Property LP3CkBx() As Object
        Get
            Return cLP3CkBx
        End Get
        Set(ByVal value As Object)
            cLP3CkBx = CBool(value)
        End Set
    End Property

    Public Property LP4CkBx() As Object
        Get
            Return cLP4CkBx
        End Get
        Set(ByVal value As Object)
            cLP4CkBx = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' ProfileUnits1 and ProfileUnits2 are text values. They are separate from ProfileUsed, so they
    ''' keep their text even when that flag is False.
    ''' </summary>
    Public Property ProfileUnits1() As Object
        Get
            Return cProfileUnits1
        End Get
        Set(ByVal value As Object)
            cProfileUnits1 = CStr(value)
        End Set
    End Property

    Public Property ProfileUnits2() As Object
        Get
            Return cProfileUnits2
        End Get
        Set(ByVal value As Object)
            cProfileUnits2 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' ExtraValue40 is the only ExtraValue property in this class part. Like the other text
    ''' properties, it stores CStr of its input.
    ''' </summary>
    Public Property ExtraValue40() As Object
        Get
            Return cExtraValue40
        End Get
        Set(ByVal value As Object)
            cExtraValue40 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' SlotCkBx suffixes run with a first digit of 1 to 6 and a second digit of 1 to 4, giving 24
    ''' flags. Units and AInColor use the same 24 suffixes, so, for example, SlotCkBx23, Units23 and
    ''' AInColor23 line up by suffix, though no setter enforces any link between them.
    ''' </summary>
    Public Property SlotCkBx11() As Object
        Get
            Return cSlotCkBx11
        End Get
        Set(ByVal value As Object)
            ' CBool runs before the assignment. A value such as "on" throws InvalidCastException
            ' and the flag keeps its previous state.
            cSlotCkBx11 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx12() As Object
        Get
            Return cSlotCkBx12
        End Get
        Set(ByVal value As Object)
            cSlotCkBx12 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx13() As Object
        Get
            Return cSlotCkBx13
        End Get
        Set(ByVal value As Object)
            cSlotCkBx13 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx14() As Object
        Get
            Return cSlotCkBx14
        End Get
        Set(ByVal value As Object)
            cSlotCkBx14 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx21() As Object
        Get
            Return cSlotCkBx21
        End Get
        Set(ByVal value As Object)
            cSlotCkBx21 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx22() As Object
        Get
            Return cSlotCkBx22
        End Get
        Set(ByVal value As Object)
            cSlotCkBx22 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx23() As Object
        Get
            Return cSlotCkBx23
        End Get
        Set(ByVal value As Object)
            cSlotCkBx23 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx24() As Object
        Get
            Return cSlotCkBx24
        End Get
        Set(ByVal value As Object)
            cSlotCkBx24 = CBool(value)
        End Set
    End Property
    ''' <summary>
    ''' SlotCkBx31 to SlotCkBx34 continue the grid for first digit 3. Each stores its own Boolean.
    ''' </summary>
    Public Property SlotCkBx31() As Object
        Get
            Return cSlotCkBx31
        End Get
        Set(ByVal value As Object)
            cSlotCkBx31 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx32() As Object
        Get
            Return cSlotCkBx32
        End Get
        Set(ByVal value As Object)
            cSlotCkBx32 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx33() As Object
        Get
            Return cSlotCkBx33
        End Get
        Set(ByVal value As Object)
            cSlotCkBx33 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx34() As Object
        Get
            Return cSlotCkBx34
        End Get
        Set(ByVal value As Object)
            cSlotCkBx34 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx41() As Object
        Get
            Return cSlotCkBx41
        End Get
        Set(ByVal value As Object)
            cSlotCkBx41 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx42() As Object
        Get
            Return cSlotCkBx42
        End Get
        Set(ByVal value As Object)
            cSlotCkBx42 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx43() As Object
        Get
            Return cSlotCkBx43
        End Get
        Set(ByVal value As Object)
            cSlotCkBx43 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx44() As Object
        Get
            Return cSlotCkBx44
        End Get
        Set(ByVal value As Object)
            cSlotCkBx44 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' SlotCkBx51 to SlotCkBx54 share suffixes with SlotTxBx51 to SlotTxBx54. The flag and text are
    ''' stored independently.
    ''' </summary>
    Public Property SlotCkBx51() As Object
        Get
            Return cSlotCkBx51
        End Get
        Set(ByVal value As Object)
            cSlotCkBx51 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx52() As Object
        Get
            Return cSlotCkBx52
        End Get
        Set(ByVal value As Object)
            cSlotCkBx52 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx53() As Object
        Get
            Return cSlotCkBx53
        End Get
        Set(ByVal value As Object)
            cSlotCkBx53 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx54() As Object
        Get
            Return cSlotCkBx54
        End Get
        Set(ByVal value As Object)
            cSlotCkBx54 = CBool(value)
        End Set
    End Property

    ''' <summary>
    ''' SlotCkBx61 to SlotCkBx64 complete the grid. SlotCkBx64 is the last of the 24 flags.
    ''' </summary>
    Public Property SlotCkBx61() As Object
        Get
            Return cSlotCkBx61
        End Get
        Set(ByVal value As Object)
            cSlotCkBx61 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx62() As Object
        Get
            Return cSlotCkBx62
        End Get
        Set(ByVal value As Object)
            cSlotCkBx62 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx63() As Object
        Get
            Return cSlotCkBx63
        End Get
        Set(ByVal value As Object)
            cSlotCkBx63 = CBool(value)
        End Set
    End Property

    Public Property SlotCkBx64() As Object
        Get
            Return cSlotCkBx64
        End Get
        Set(ByVal value As Object)
            cSlotCkBx64 = CBool(value)
        End Set
    End Property


    ''' <summary>
    ''' Units11 through Units64 store text for the same 24 suffixes as SlotCkBx. Each setter applies
    ''' CStr, so a numeric value arrives as its string form.
    ''' </summary>
    Public Property Units11() As Object
        Get
            Return cUnits11
        End Get
        Set(ByVal value As Object)
            cUnits11 = CStr(value)
        End Set
    End Property

    Public Property Units12() As Object
        Get
            Return cUnits12
        End Get
        Set(ByVal value As Object)
            cUnits12 = CStr(value)
        End Set
    End Property

    Public Property Units13() As Object
        Get
            Return cUnits13
        End Get
        Set(ByVal value As Object)
            cUnits13 = CStr(value)
        End Set
    End Property

    Public Property Units14() As Object
        Get
            Return cUnits14
        End Get
        Set(ByVal value As Object)
            cUnits14 = CStr(value)
        End Set
    End Property

    Public Property Units21() As Object
        Get
            Return cUnits21
        End Get
        Set(ByVal value As Object)
            cUnits21 = CStr(value)
        End Set
    End Property

    Public Property Units22() As Object
        Get
            Return cUnits22
        End Get
        Set(ByVal value As Object)
            cUnits22 = CStr(value)
        End Set
    End Property

    Public Property Units23() As Object
        Get
            Return cUnits23
        End Get
        Set(ByVal value As Object)
            cUnits23 = CStr(value)
        End Set
    End Property

    Public Property Units24() As Object
        Get
            Return cUnits24
        End Get
        Set(ByVal value As Object)
            cUnits24 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Units31 to Units34 follow the same rule. An empty string is stored as given, with no default
    ''' substituted.
    ''' </summary>
    Public Property Units31() As Object
        Get
            Return cUnits31
        End Get
        Set(ByVal value As Object)
            cUnits31 = CStr(value)
        End Set
    End Property

    Public Property Units32() As Object
        Get
            Return cUnits32
        End Get
        Set(ByVal value As Object)
            cUnits32 = CStr(value)
        End Set
    End Property

    Public Property Units33() As Object
        Get
            Return cUnits33
        End Get
        Set(ByVal value As Object)
            cUnits33 = CStr(value)
        End Set
    End Property

    Public Property Units34() As Object
        Get
            Return cUnits34
        End Get
        Set(ByVal value As Object)
            cUnits34 = CStr(value)
        End Set
    End Property

    Public Property Units41() As Object
        Get
            Return cUnits41
        End Get
        Set(ByVal value As Object)
            cUnits41 = CStr(value)
        End Set
    End Property

    Public Property Units42() As Object
        Get
            Return cUnits42
        End Get
        Set(ByVal value As Object)
            cUnits42 = CStr(value)
        End Set
    End Property

    Public Property Units43() As Object
        Get
            Return cUnits43
        End Get
        Set(ByVal value As Object)
            cUnits43 = CStr(value)
        End Set
    End Property

    Public Property Units44() As Object
        Get
            Return cUnits44
        End Get
        Set(ByVal value As Object)
            cUnits44 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' Units51 onward continue the pattern, with no link to the SlotTxBx values of the same suffix.
    ''' </summary>
    Public Property Units51() As Object
        Get
            Return cUnits51
        End Get
        Set(ByVal value As Object)
            cUnits51 = CStr(value)
        End Set
    End Property

    Public Property Units52() As Object
        Get
            Return cUnits52
        End Get
        Set(ByVal value As Object)
            cUnits52 = CStr(value)
        End Set
    End Property

    Public Property Units53() As Object
        Get
            Return cUnits53
        End Get
        Set(ByVal value As Object)
            cUnits53 = CStr(value)
        End Set
    End Property

    Public Property Units54() As Object
        Get
            Return cUnits54
        End Get
        Set(ByVal value As Object)
            cUnits54 = CStr(value)
        End Set
    End Property

    Public Property Units61() As Object
        Get
            Return cUnits61
        End Get
        Set(ByVal value As Object)
            cUnits61 = CStr(value)
        End Set
    End Property

    Public Property Units62() As Object
        Get
            Return cUnits62
        End Get
        Set(ByVal value As Object)
            cUnits62 = CStr(value)
        End Set
    End Property

    Public Property Units63() As Object
        Get
            Return cUnits63
        End Get
        Set(ByVal value As Object)
            cUnits63 = CStr(value)
        End Set
    End Property

    Public Property Units64() As Object
        Get
            Return cUnits64
        End Get
        Set(ByVal value As Object)
            cUnits64 = CStr(value)
        End Set
    End Property


    ''' <summary>
    ''' AInColor11 through AInColor64 keep colors as strings for the same 24 suffixes. As with
    ''' GraphBackColor, a Color structure passed in directly cannot be converted by CStr and raises
    ''' InvalidCastException.
    ''' </summary>
    Public Property AInColor11() As Object
        Get
            Return cAInColor11
        End Get
        Set(ByVal value As Object)
            cAInColor11 = CStr(value)
        End Set
    End Property

    Public Property AInColor12() As Object
        Get
            Return cAInColor12
        End Get
        Set(ByVal value As Object)
            cAInColor12 = CStr(value)
        End Set
    End Property

    Public Property AInColor13() As Object
        Get
            Return cAInColor13
        End Get
        Set(ByVal value As Object)
            cAInColor13 = CStr(value)
        End Set
    End Property

    Public Property AInColor14() As Object
        Get
            Return cAInColor14
        End Get
        Set(ByVal value As Object)
            cAInColor14 = CStr(value)
        End Set
    End Property

    Public Property AInColor21() As Object
        Get
            Return cAInColor21
        End Get
        Set(ByVal value As Object)
            cAInColor21 = CStr(value)
        End Set
    End Property

    Public Property AInColor22() As Object
        Get
            Return cAInColor22
        End Get
        Set(ByVal value As Object)
            cAInColor22 = CStr(value)
        End Set
    End Property

    Public Property AInColor23() As Object
        Get
            Return cAInColor23
        End Get
        Set(ByVal value As Object)
            cAInColor23 = CStr(value)
        End Set
    End Property

    Public Property AInColor24() As Object
        Get
            Return cAInColor24
        End Get
        Set(ByVal value As Object)
            cAInColor24 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' AInColor31 to AInColor34 continue the 3x group. Each color string is independent of the
    ''' matching SlotCkBx flag.
    ''' </summary>
    Public Property AInColor31() As Object
        Get
            Return cAInColor31
        End Get
        Set(ByVal value As Object)
            cAInColor31 = CStr(value)
        End Set
    End Property

    Public Property AInColor32() As Object
        Get
            Return cAInColor32
        End Get
        Set(ByVal value As Object)
            cAInColor32 = CStr(value)
        End Set
    End Property

    Public Property AInColor33() As Object
        Get
            Return cAInColor33
        End Get
        Set(ByVal value As Object)
            cAInColor33 = CStr(value)
        End Set
    End Property

    Public Property AInColor34() As Object
        Get
            Return cAInColor34
        End Get
        Set(ByVal value As Object)
            cAInColor34 = CStr(value)
        End Set
    End Property

    Public Property AInColor41() As Object
        Get
            Return cAInColor41
        End Get
        Set(ByVal value As Object)
            cAInColor41 = CStr(value)
        End Set
    End Property

    Public Property AInColor42() As Object
        Get
            Return cAInColor42
        End Get
        Set(ByVal value As Object)
            cAInColor42 = CStr(value)
        End Set
    End Property

    Public Property AInColor43() As Object
        Get
            Return cAInColor43
        End Get
        Set(ByVal value As Object)
            cAInColor43 = CStr(value)
        End Set
    End Property

    Public Property AInColor44() As Object
        Get
            Return cAInColor44
        End Get
        Set(ByVal value As Object)
            cAInColor44 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' AInColor51 to AInColor54 store text only, and an unrecognised color name is accepted here
    ''' unchanged.
    ''' </summary>
    Public Property AInColor51() As Object
        Get
            Return cAInColor51
        End Get
        Set(ByVal value As Object)
            cAInColor51 = CStr(value)
        End Set
    End Property

    Public Property AInColor52() As Object
        Get
            Return cAInColor52
        End Get
        Set(ByVal value As Object)
            cAInColor52 = CStr(value)
        End Set
    End Property

    Public Property AInColor53() As Object
        Get
            Return cAInColor53
        End Get
        Set(ByVal value As Object)
            cAInColor53 = CStr(value)
        End Set
    End Property

    Public Property AInColor54() As Object
        Get
            Return cAInColor54
        End Get
        Set(ByVal value As Object)
            cAInColor54 = CStr(value)
        End Set
    End Property

    Public Property AInColor61() As Object
        Get
            Return cAInColor61
        End Get
        Set(ByVal value As Object)
            cAInColor61 = CStr(value)
        End Set
    End Property

    Public Property AInColor62() As Object
        Get
            Return cAInColor62
        End Get
        Set(ByVal value As Object)
            cAInColor62 = CStr(value)
        End Set
    End Property

    Public Property AInColor63() As Object
        Get
            Return cAInColor63
        End Get
        Set(ByVal value As Object)
            cAInColor63 = CStr(value)
        End Set
    End Property

    Public Property AInColor64() As Object
        Get
            Return cAInColor64
        End Get
        Set(ByVal value As Object)
            cAInColor64 = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' AinPenCkBx51 is the only pen flag in this class part and shares suffix 51 with SlotCkBx51,
    ''' Units51 and AInColor51. It coerces with CBool like the other Object flags.
    ''' </summary>
    Public Property AinPenCkBx51() As Object
        Get
            Return cAinPenCkBx51
        End Get
        Set(ByVal value As Object)
            ' CBool(Nothing) is False, so assigning Nothing clears the flag instead of raising an
            ' error.
            cAinPenCkBx51 = CBool(value)
        End Set
    End Property

End Class
