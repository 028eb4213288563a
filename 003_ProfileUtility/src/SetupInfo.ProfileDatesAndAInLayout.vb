Partial Public Class SetupInfo

    ''' <summary>
    ''' Because the field is Boolean, anything assigned is normalised. Nothing gives False, any
    ''' nonzero number gives True, and 0 gives False. The strings "True" and "False" convert
    ''' regardless of case, and so do numeric strings such as "1". A string such as "yes", or an
    ''' empty string, throws InvalidCastException.
    ''' </summary>
    Public Property AinPenCkBx52 As Object
        Get
            ' The get always returns a boxed Boolean, whatever type was assigned. For example,
            ' assigning 5 reads back as True, not 5.
            Return cAinPenCkBx52
        End Get
        Set(value As Object)
            ' The setter stores the incoming value in its backing field and does nothing else. It
            ' validates nothing, raises no event and touches no other field. Because the parameter
            ' is Object, a mismatch with the field's declared type cannot be caught when the
            ' caller compiles. If it shows up at all, it does so at this assignment at run time.
            cAinPenCkBx52 = value
        End Set
    End Property
    ''' <summary>
    ''' This switch follows the same Boolean conversion rules as AinPenCkBx52.
    ''' </summary>
    Public Property AinPenCkBx53 As Object
        Get
            ' The getter only reads the field, with no caching and no side effect. Two reads with
            ' no write between them give equal values, and callers may read the switches in any
            ' order.
            Return cAinPenCkBx53
        End Get
        Set(value As Object)
            ' Only cAinPenCkBx53 changes here. Switches that a caller treats as a set, such as 52
            ' to 54, are not kept in step by this class, so each one must be written separately.
            cAinPenCkBx53 = value
        End Set
    End Property
    ''' <summary>
    ''' In this file the switch numbers run 52, 53 and 54, then continue at 61. Code that reaches
    ''' these properties by a computed name must not assume one unbroken range; asking for 55 would
    ''' find no property declared here.
    ''' </summary>
    Public Property AinPenCkBx54 As Object
        Get
            Return cAinPenCkBx54
        End Get
        Set(value As Object)
            cAinPenCkBx54 = value
        End Set
    End Property

    ''' <summary>
    ''' The 61 to 64 run repeats the get/set shape of 52 to 54 with separate fields. A value written
    ''' to AinPenCkBx61 has no effect on AinPenCkBx52 or on any other switch.
    ''' </summary>
    Public Property AinPenCkBx61 As Object
        Get
            Return cAinPenCkBx61
        End Get
        Set(value As Object)
            cAinPenCkBx61 = value
        End Set
    End Property
    Public Property AinPenCkBx62 As Object
        Get
            Return cAinPenCkBx62
        End Get
        Set(value As Object)
            ' No event is raised on a set. A form that shows one of these switches keeps its old
            ' display until it reads the property again.
            cAinPenCkBx62 = value
        End Set
    End Property
    Public Property AinPenCkBx63 As Object
        Get
            Return cAinPenCkBx63
        End Get
        Set(value As Object)
            cAinPenCkBx63 = value
        End Set
    End Property
    Public Property AinPenCkBx64 As Object
        Get
            Return cAinPenCkBx64
        End Get
        Set(value As Object)
            ' Like the other switches, this one keeps no record of its previous value, so undo or
            ' change detection has to be done by the caller before it writes.
            cAinPenCkBx64 = value
        End Set
    End Property

    ''' <summary>
    ''' Forty current-date properties follow, ProfileDate1 to ProfileDate40, each with its own field
    ''' named cProfileDate plus the same number. The number in the name is the only link between a
    ''' date and its slot; writing ProfileDate7 never changes ProfileDate8 or any other slot.
    ''' </summary>
    Public Property ProfileDate1 As Object
        Get
            ' The get returns a String, or Nothing if the property was never set or was set to
            ' Nothing. It never returns a Date, even when a Date was assigned.
            Return cProfileDate1
        End Get
        Set(value As Object)
            ' Assigning a number stores its text, and assigning True stores "True". No check
            ' is made that the text is a date, so any string is accepted here without error.
            cProfileDate1 = value
        End Set
    End Property
    ''' <summary>
    ''' This and the following ProfileDate properties up to 40 share ProfileDate1's rules: text
    ''' storage, no date validation, and Nothing until set.
    ''' </summary>
    Public Property ProfileDate2 As Object
        Get
            Return cProfileDate2
        End Get
        Set(value As Object)
            cProfileDate2 = value
        End Set
    End Property
    Public Property ProfileDate3 As Object
        Get
            Return cProfileDate3
        End Get
        Set(value As Object)
            cProfileDate3 = value
        End Set
    End Property
    Public Property ProfileDate4 As Object
        Get
            Return cProfileDate4
        End Get
        Set(value As Object)
            cProfileDate4 = value
        End Set
    End Property
    Public Property ProfileDate5 As Object
        Get
            Return cProfileDate5
        End Get
        Set(value As Object)
            cProfileDate5 = value
        End Set
    End Property
    ''' <summary>
    ''' The property hands back an Object, which a caller must convert before doing date arithmetic
    ''' on it. Nothing at this layer checks that the stored value is a date, so any parsing the
    ''' caller does must handle values that do not parse.
    ''' </summary>
    Public Property ProfileDate6 As Object
        Get
            Return cProfileDate6
        End Get
        Set(value As Object)
            cProfileDate6 = value
        End Set
    End Property
    Public Property ProfileDate7 As Object
        Get
            Return cProfileDate7
        End Get
        Set(value As Object)
            cProfileDate7 = value
        End Set
    End Property
    Public Property ProfileDate8 As Object
        Get
            Return cProfileDate8
        End Get
        Set(value As Object)
            cProfileDate8 = value
        End Set
    End Property
    Public Property ProfileDate9 As Object
        Get
            Return cProfileDate9
        End Get
        Set(value As Object)
            cProfileDate9 = value
        End Set
    End Property
    Public Property ProfileDate10 As Object
        Get
            Return cProfileDate10
        End Get
        Set(value As Object)
            cProfileDate10 = value
        End Set
    End Property
    Public Property ProfileDate11 As Object
        Get
            Return cProfileDate11
        End Get
        Set(value As Object)
            cProfileDate11 = value
        End Set
    End Property
    ''' <summary>
    ''' Reading a slot that was never set gives the field's default value. A caller looping from 1
    ''' to 40 should test each slot rather than stop at the first empty one, because nothing here
    ''' keeps the used slots packed at the start.
    ''' </summary>
    Public Property ProfileDate12 As Object
        Get
            Return cProfileDate12
        End Get
        Set(value As Object)
            cProfileDate12 = value
        End Set
    End Property
    Public Property ProfileDate13 As Object
        Get
            Return cProfileDate13
        End Get
        Set(value As Object)
            cProfileDate13 = value
        End Set
    End Property
    Public Property ProfileDate14 As Object
        Get
            Return cProfileDate14
        End Get
        Set(value As Object)
            cProfileDate14 = value
        End Set
    End Property
    Public Property ProfileDate15 As Object
        Get
            Return cProfileDate15
        End Get
        Set(value As Object)
            cProfileDate15 = value
        End Set
    End Property
    Public Property ProfileDate16 As Object
        Get
            Return cProfileDate16
        End Get
        Set(value As Object)
            cProfileDate16 = value
        End Set
    End Property
    Public Property ProfileDate17 As Object
        Get
            Return cProfileDate17
        End Get
        Set(value As Object)
            cProfileDate17 = value
        End Set
    End Property
    Public Property ProfileDate18 As Object
        Get
            Return cProfileDate18
        End Get
        Set(value As Object)
            cProfileDate18 = value
        End Set
    End Property
    Public Property ProfileDate19 As Object
        Get
            Return cProfileDate19
        End Get
        Set(value As Object)
            cProfileDate19 = value
        End Set
    End Property
    ''' <summary>
    ''' Slots are independent, so clearing ProfileDate20 leaves 21 to 40 as they were. Removing an
    ''' entry from the middle means the caller moves every later slot down itself. For example,
    ''' removing 20 out of 25 used slots needs 21 to 25 copied into 20 to 24, and then slot 25
    ''' cleared.
    ''' </summary>
    Public Property ProfileDate20 As Object
        Get
            Return cProfileDate20
        End Get
        Set(value As Object)
            cProfileDate20 = value
        End Set
    End Property
    Public Property ProfileDate21 As Object
        Get
            Return cProfileDate21
        End Get
        Set(value As Object)
            cProfileDate21 = value
        End Set
    End Property
    Public Property ProfileDate22 As Object
        Get
            Return cProfileDate22
        End Get
        Set(value As Object)
            cProfileDate22 = value
        End Set
    End Property
    Public Property ProfileDate23 As Object
        Get
            Return cProfileDate23
        End Get
        Set(value As Object)
            cProfileDate23 = value
        End Set
    End Property
    Public Property ProfileDate24 As Object
        Get
            Return cProfileDate24
        End Get
        Set(value As Object)
            cProfileDate24 = value
        End Set
    End Property
    Public Property ProfileDate25 As Object
        Get
            Return cProfileDate25
        End Get
        Set(value As Object)
            cProfileDate25 = value
        End Set
    End Property
    Public Property ProfileDate26 As Object
        Get
            Return cProfileDate26
        End Get
        Set(value As Object)
            cProfileDate26 = value
        End Set
    End Property
    Public Property ProfileDate27 As Object
        Get
            Return cProfileDate27
        End Get
        Set(value As Object)
            cProfileDate27 = value
        End Set
    End Property
    Public Property ProfileDate28 As Object
        Get
            Return cProfileDate28
        End Get
        Set(value As Object)
            cProfileDate28 = value
        End Set
    End Property
    Public Property ProfileDate29 As Object
        Get
            Return cProfileDate29
        End Get
        Set(value As Object)
            cProfileDate29 = value
        End Set
    End Property
    ''' <summary>
    ''' This file declares no indexer over the forty slots. A caller that picks slot n by number
    ''' must choose the property by name or through its own Select Case.
    ''' </summary>
    Public Property ProfileDate30 As Object
        Get
            Return cProfileDate30
        End Get
        Set(value As Object)
            cProfileDate30 = value
        End Set
    End Property
    Public Property ProfileDate31 As Object
        Get
            Return cProfileDate31
        End Get
        Set(value As Object)
            cProfileDate31 = value
        End Set
    End Property
    Public Property ProfileDate32 As Object
        Get
            Return cProfileDate32
        End Get
        Set(value As Object)
            cProfileDate32 = value
        End Set
    End Property
    Public Property ProfileDate33 As Object
        Get
            Return cProfileDate33
        End Get
        Set(value As Object)
            cProfileDate33 = value
        End Set
    End Property
    Public Property ProfileDate34 As Object
        Get
            Return cProfileDate34
        End Get
        Set(value As Object)
            cProfileDate34 = value
        End Set
    End Property
    Public Property ProfileDate35 As Object
        Get
            Return cProfileDate35
        End Get
        Set(value As Object)
            cProfileDate35 = value
        End Set
    End Property
    Public Property ProfileDate36 As Object
        Get
            Return cProfileDate36
        End Get
        Set(value As Object)
            cProfileDate36 = value
        End Set
    End Property
    Public Property ProfileDate37 As Object
        Get
            Return cProfileDate37
        End Get
        Set(value As Object)
            cProfileDate37 = value
        End Set
    End Property
    Public Property ProfileDate38 As Object
        Get
            Return cProfileDate38
        End Get
        Set(value As Object)
            cProfileDate38 = value
        End Set
    End Property
    Public Property ProfileDate39 As Object
        Get
            Return cProfileDate39
        End Get
        Set(value As Object)
            cProfileDate39 = value
        End Set
    End Property
    ''' <summary>
    ''' ProfileDate40 ends the current-date run. A loop over the current dates therefore stops at
    ''' 40, which matches the last old-date slot below, OldProfileDate40.
    ''' </summary>
    Public Property ProfileDate40 As Object
        Get
            Return cProfileDate40
        End Get
        Set(value As Object)
            cProfileDate40 = value
        End Set
    End Property

    ''' <summary>
    ''' OldProfileDate1 to OldProfileDate40 pair with the current dates by number, but nothing in
    ''' this class copies one into the other. The caller fixes the order of calls. Copying
    ''' ProfileDate5 into OldProfileDate5 before writing a new ProfileDate5 keeps the earlier value;
    ''' copying after the write leaves both holding the new one.
    ''' </summary>
    Public Property OldProfileDate1 As Object
        Get
            ' The get returns Nothing until a value is assigned. Callers comparing old and
            ' current dates must allow for Nothing on either side.
            Return cOldProfileDate1
        End Get
        Set(value As Object)
            ' The set overwrites the slot outright and only one earlier value is held per slot. A
            ' second capture made before the comparison replaces the first.
            cOldProfileDate1 = value
        End Set
    End Property
    Public Property OldProfileDate2 As Object
        Get
            Return cOldProfileDate2
        End Get
        Set(value As Object)
            cOldProfileDate2 = value
        End Set
    End Property
    Public Property OldProfileDate3 As Object
        Get
            Return cOldProfileDate3
        End Get
        Set(value As Object)
            cOldProfileDate3 = value
        End Set
    End Property
    Public Property OldProfileDate4 As Object
        Get
            Return cOldProfileDate4
        End Get
        Set(value As Object)
            cOldProfileDate4 = value
        End Set
    End Property
    Public Property OldProfileDate5 As Object
        Get
            Return cOldProfileDate5
        End Get
        Set(value As Object)
            cOldProfileDate5 = value
        End Set
    End Property
    Public Property OldProfileDate6 As Object
        Get
            Return cOldProfileDate6
        End Get
        Set(value As Object)
            cOldProfileDate6 = value
        End Set
    End Property
    Public Property OldProfileDate7 As Object
        Get
            Return cOldProfileDate7
        End Get
        Set(value As Object)
            cOldProfileDate7 = value
        End Set
    End Property
    Public Property OldProfileDate8 As Object
        Get
            Return cOldProfileDate8
        End Get
        Set(value As Object)
            cOldProfileDate8 = value
        End Set
    End Property
    Public Property OldProfileDate9 As Object
        Get
            Return cOldProfileDate9
        End Get
        Set(value As Object)
            cOldProfileDate9 = value
        End Set
    End Property
    ''' <summary>
    ''' Slots match by number only, so OldProfileDate10 pairs with ProfileDate10. Shifting one run
    ''' of slots without the other would pair each date with the wrong predecessor.
    ''' </summary>
    Public Property OldProfileDate10 As Object
        Get
            Return cOldProfileDate10
        End Get
        Set(value As Object)
            cOldProfileDate10 = value
        End Set
    End Property
    Public Property OldProfileDate11 As Object
        Get
            Return cOldProfileDate11
        End Get
        Set(value As Object)
            cOldProfileDate11 = value
        End Set
    End Property
    Public Property OldProfileDate12 As Object
        Get
            Return cOldProfileDate12
        End Get
        Set(value As Object)
            cOldProfileDate12 = value
        End Set
    End Property
    Public Property OldProfileDate13 As Object
        Get
            Return cOldProfileDate13
        End Get
        Set(value As Object)
            cOldProfileDate13 = value
        End Set
    End Property
    Public Property OldProfileDate14 As Object
        Get
            Return cOldProfileDate14
        End Get
        Set(value As Object)
            cOldProfileDate14 = value
        End Set
    End Property
    Public Property OldProfileDate15 As Object
        Get
            Return cOldProfileDate15
        End Get
        Set(value As Object)
            cOldProfileDate15 = value
        End Set
    End Property
    Public Property OldProfileDate16 As Object
        Get
            Return cOldProfileDate16
        End Get
        Set(value As Object)
            cOldProfileDate16 = value
        End Set
    End Property
    Public Property OldProfileDate17 As Object
        Get
            Return cOldProfileDate17
        End Get
        Set(value As Object)
            cOldProfileDate17 = value
        End Set
    End Property
    Public Property OldProfileDate18 As Object
        Get
            Return cOldProfileDate18
        End Get
        Set(value As Object)
            cOldProfileDate18 = value
        End Set
    End Property
    Public Property OldProfileDate19 As Object
        Get
            Return cOldProfileDate19
        End Get
        Set(value As Object)
            cOldProfileDate19 = value
        End Set
    End Property
    Public Property OldProfileDate20 As Object
        Get
            Return cOldProfileDate20
        End Get
        Set(value As Object)
            cOldProfileDate20 = value
        End Set
    End Property
    Public Property OldProfileDate21 As Object
        Get
            Return cOldProfileDate21
        End Get
        Set(value As Object)
            cOldProfileDate21 = value
        End Set
    End Property
    Public Property OldProfileDate22 As Object
        Get
            Return cOldProfileDate22
        End Get
        Set(value As Object)
            cOldProfileDate22 = value
        End Set
    End Property
    Public Property OldProfileDate23 As Object
        Get
            Return cOldProfileDate23
        End Get
        Set(value As Object)
            cOldProfileDate23 = value
        End Set
    End Property
    Public Property OldProfileDate24 As Object
        Get
            Return cOldProfileDate24
        End Get
        Set(value As Object)
            cOldProfileDate24 = value
        End Set
    End Property
    Public Property OldProfileDate25 As Object
        Get
            Return cOldProfileDate25
        End Get
        Set(value As Object)
            cOldProfileDate25 = value
        End Set
    End Property
    Public Property OldProfileDate26 As Object
        Get
            Return cOldProfileDate26
        End Get
        Set(value As Object)
            cOldProfileDate26 = value
        End Set
    End Property
    Public Property OldProfileDate27 As Object
        Get
            Return cOldProfileDate27
        End Get
        Set(value As Object)
            cOldProfileDate27 = value
        End Set
    End Property
    Public Property OldProfileDate28 As Object
        Get
            Return cOldProfileDate28
        End Get
        Set(value As Object)
            cOldProfileDate28 = value
        End Set
    End Property
    Public Property OldProfileDate29 As Object
        Get
            Return cOldProfileDate29
        End Get
        Set(value As Object)
            cOldProfileDate29 = value
        End Set
    End Property
    Public Property OldProfileDate30 As Object
        Get
            Return cOldProfileDate30
        End Get
        Set(value As Object)
            cOldProfileDate30 = value
        End Set
    End Property
    Public Property OldProfileDate31 As Object
        Get
            Return cOldProfileDate31
        End Get
        Set(value As Object)
            cOldProfileDate31 = value
        End Set
    End Property
    Public Property OldProfileDate32 As Object
        Get
            Return cOldProfileDate32
        End Get
        Set(value As Object)
            cOldProfileDate32 = value
        End Set
    End Property
    Public Property OldProfileDate33 As Object
        Get
            Return cOldProfileDate33
        End Get
        Set(value As Object)
            cOldProfileDate33 = value
        End Set
    End Property
    Public Property OldProfileDate34 As Object
        Get
            Return cOldProfileDate34
        End Get
        Set(value As Object)
            cOldProfileDate34 = value
        End Set
    End Property
    Public Property OldProfileDate35 As Object
        Get
            Return cOldProfileDate35
        End Get
        Set(value As Object)
            cOldProfileDate35 = value
        End Set
    End Property
    Public Property OldProfileDate36 As Object
        Get
            Return cOldProfileDate36
        End Get
        Set(value As Object)
            cOldProfileDate36 = value
        End Set
    End Property
    Public Property OldProfileDate37 As Object
        Get
            Return cOldProfileDate37
        End Get
        Set(value As Object)
            cOldProfileDate37 = value
        End Set
    End Property
    Public Property OldProfileDate38 As Object
        Get
            Return cOldProfileDate38
        End Get
        Set(value As Object)
            cOldProfileDate38 = value
        End Set
    End Property
    Public Property OldProfileDate39 As Object
        Get
            Return cOldProfileDate39
        End Get
        Set(value As Object)
            cOldProfileDate39 = value
        End Set
    End Property
    ''' <summary>
    ''' The old-date run also ends at 40, giving exactly one old slot for each current slot in this
    ''' file.
    ''' </summary>
    Public Property OldProfileDate40 As Object
        Get
            Return cOldProfileDate40
        End Get
        Set(value As Object)
            cOldProfileDate40 = value
        End Set
    End Property

    ''' <summary>
    ''' The four PV numbers are declared in two places in this file. PV1Number and PV2Number sit
    ''' here, while PV3Number and PV4Number sit further down beside PV3Name and PV4Name.
    ''' </summary>
    Public Property PV1Number As Object
        Get
            ' The get returns a boxed Integer. A later `Is` comparison between two reads tests
            ' reference identity of separate boxes and is not a value comparison.
            Return cPV1Number
        End Get
        Set(value As Object)
            ' The conversion rounds to the nearest even integer on a .5 fraction. For example,
            ' 2.5 stores 2, 3.5 stores 4, and "12.5" stores 12. A value outside the Int32
            ' range throws OverflowException, and non-numeric text such as "" or "abc" throws
            ' InvalidCastException.
            cPV1Number = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Integer conversion and rounding rules as PV1Number.
    ''' </summary>
    Public Property PV2Number As Object
        Get
            Return cPV2Number
        End Get
        Set(value As Object)
            cPV2Number = value
        End Set
    End Property
    ''' <summary>
    ''' The setter calls no method on the assigned value and the getter creates nothing. Lifetime
    ''' and disposal of any font object placed here therefore stay with the code that created it.
    ''' </summary>
    Public Property XAxisFont As Object
        Get
            Return cXAxisFont
        End Get
        Set(value As Object)
            cXAxisFont = value
        End Set
    End Property
    Public Property YAxisFont As Object
        Get
            Return cYAxisFont
        End Get
        Set(value As Object)
            cYAxisFont = value
        End Set
    End Property
    ''' <summary>
    ''' Colours are held per axis, so setting XAxisColor leaves YAxisColor unchanged. A caller that
    ''' wants both axes alike sets both properties.
    ''' </summary>
    Public Property XAxisColor As Object
        Get
            Return cXAxisColor
        End Get
        Set(value As Object)
            cXAxisColor = value
        End Set
    End Property
    Public Property YAxisColor As Object
        Get
            Return cYAxisColor
        End Get
        Set(value As Object)
            cYAxisColor = value
        End Set
    End Property
    ''' <summary>
    ''' F4TConfig is a plain pass-through like the others. Nothing in this file reads or changes its
    ''' stored value apart from its own get and set.
    ''' </summary>
    Public Property F4TConfig As Object
        Get
            Return cF4TConfig
        End Get
        Set(value As Object)
            cF4TConfig = value
        End Set
    End Property
    ''' <summary>
    ''' SaveGraphNode, ViewProfileNode, EditProfileNode and OpenLoopNode each have their own field,
    ''' so turning one on does not turn the others off. If at most one may be set at a time, the
    ''' caller has to enforce that.
    ''' </summary>
    Public Property SaveGraphNode As Object
        Get
            Return cSaveGraphNode
        End Get
        Set(value As Object)
            cSaveGraphNode = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Boolean rules as SaveGraphNode.
    ''' </summary>
    Public Property ViewProfileNode As Object
        Get
            Return cViewProfileNode
        End Get
        Set(value As Object)
            cViewProfileNode = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Boolean rules as SaveGraphNode.
    ''' </summary>
    Public Property EditProfileNode As Object
        Get
            Return cEditProfileNode
        End Get
        Set(value As Object)
            cEditProfileNode = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Boolean rules as SaveGraphNode.
    ''' </summary>
    Public Property OpenLoopNode As Object
        Get
            Return cOpenLoopNode
        End Get
        Set(value As Object)
            cOpenLoopNode = value
        End Set
    End Property
    ''' <summary>
    ''' The open-loop alarm settings are kept per index, 1 to 4, and each set changes only its own
    ''' index. Setting OpenLoopAlarmPC1 leaves PC2 to PC4 untouched.
    ''' </summary>
    Public Property OpenLoopAlarmPC1 As Object
        Get
            Return cOpenLoopAlarmPC1
        End Get
        Set(value As Object)
            cOpenLoopAlarmPC1 = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Boolean rules as OpenLoopAlarmPC1.
    ''' </summary>
    Public Property OpenLoopAlarmPC2 As Object
        Get
            Return cOpenLoopAlarmPC2
        End Get
        Set(value As Object)
            cOpenLoopAlarmPC2 = value
        End Set
    End Property

    ''' <summary>
    ''' This property has the same Boolean rules as OpenLoopAlarmPC1.
    ''' </summary>
    Public Property OpenLoopAlarmPC3 As Object
        Get
            Return cOpenLoopAlarmPC3
        End Get
        Set(value As Object)
            cOpenLoopAlarmPC3 = value
        End Set
    End Property

    ''' <summary>
    ''' This property has the same Boolean rules as OpenLoopAlarmPC1.
    ''' </summary>
    Public Property OpenLoopAlarmPC4 As Object
        Get
            Return cOpenLoopAlarmPC4
        End Get
        Set(value As Object)
            cOpenLoopAlarmPC4 = value
        End Set
    End Property
    ''' <summary>
    ''' PV3Number sits next to the name and units fields for the same index, but it stays
    ''' independent of them. Writing a new number here does not clear or update PV3Name or
    ''' ProfileUnits3.
    ''' </summary>
    Public Property PV3Number As Object
        Get
            Return cPV3Number
        End Get
        Set(value As Object)
            cPV3Number = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Integer conversion as PV1Number.
    ''' </summary>
    Public Property PV4Number As Object
        Get
            Return cPV4Number
        End Get
        Set(value As Object)
            cPV4Number = value
        End Set
    End Property
    ''' <summary>
    ''' No link is kept between a name and its number. Changing PV3Number leaves PV3Name as it was,
    ''' so a caller that replaces one usually writes the other in the same step.
    ''' </summary>
    Public Property PV3Name As Object
        Get
            Return cPV3Name
        End Get
        Set(value As Object)
            cPV3Name = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same text rules as PV3Name.
    ''' </summary>
    Public Property PV4Name As Object
        Get
            Return cPV4Name
        End Get
        Set(value As Object)
            cPV4Name = value
        End Set
    End Property
    ''' <summary>
    ''' The units text for index 3, like the name text, has its own field. Each of the number, name
    ''' and units values for an index must be saved and restored separately.
    ''' </summary>
    Public Property ProfileUnits3 As Object
        Get
            Return cProfileUnits3
        End Get
        Set(value As Object)
            cProfileUnits3 = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same text rules as ProfileUnits3.
    ''' </summary>
    Public Property ProfileUnits4 As Object
        Get
            Return cProfileUnits4
        End Get
        Set(value As Object)
            cProfileUnits4 = value
        End Set
    End Property
    ''' <summary>
    ''' Height, width, left and top are four separate properties with no combined setter. A caller
    ''' restoring a form should read all four before applying them, and a caller saving one should
    ''' write all four. Otherwise the stored record can mix an old size with a new position.
    ''' </summary>
    Public Property AnalogFormH As Object
        Get
            Return cAnalogFormH
        End Get
        Set(value As Object)
            cAnalogFormH = value
        End Set
    End Property

    ''' <summary>
    ''' The width follows the same rules as AnalogFormH. Unset means 0.
    ''' </summary>
    Public Property AnalogFormW As Object
        Get
            Return cAnalogFormW
        End Get
        Set(value As Object)
            cAnalogFormW = value
        End Set
    End Property
    ''' <summary>
    ''' Left and Top are Integer and are not range-checked, so negative values are accepted. A
    ''' value stored from one screen layout may place the form off screen on another.
    ''' </summary>
    Public Property AnalogFormLeft As Object
        Get
            Return cAnalogFormLeft
        End Get
        Set(value As Object)
            ' Like every setter here, this assigns and returns at once. A value from a different
            ' layout is stored as given, and any clamping to the visible area has to happen where
            ' the form is shown.
            cAnalogFormLeft = value
        End Set
    End Property
    ''' <summary>
    ''' This property has the same Integer rules as AnalogFormLeft. Unset means 0, which is the
    ''' top edge of the screen.
    ''' </summary>
    Public Property AnalogFormTop As Object
        Get
            Return cAnalogFormTop
        End Get
        Set(value As Object)
            cAnalogFormTop = value
        End Set
    End Property

    ''' <summary>
    ''' Each readout has three properties, left, top and font size, that share one two-digit suffix.
    ''' The first digit picks the set (1x, 2x, 3x or 4x) and the second runs from 1 to 4 within it,
    ''' so AInLeftPos11 and AInTopPos11 describe the same readout.
    ''' </summary>
    Public Property AInLeftPos11 As Object
        Get
            Return cAInLeftPos11
        End Get
        Set(value As Object)
            cAInLeftPos11 = value
        End Set
    End Property

    ''' <summary>
    ''' Left and top are stored apart, so moving a readout means writing both. For example, writing
    ''' only AInLeftPos11 moves the readout sideways and keeps its old top.
    ''' </summary>
    Public Property AInTopPos11 As Object
        Get
            Return cAInTopPos11
        End Get
        Set(value As Object)
            cAInTopPos11 = value
        End Set
    End Property

    ''' <summary>
    ''' The font size is Integer, so fractional point sizes lose their fraction. For example,
    ''' 9.75 stores 10. A value of 0 is returned for an unset record, and callers must not
    ''' create a font from it without their own check.
    ''' </summary>
    Public Property AInFontSize11 As Object
        Get
            Return cAInFontSize11
        End Get
        Set(value As Object)
            cAInFontSize11 = value
        End Set
    End Property

    ''' <summary>
    ''' The same Left, Top and FontSize rules as suffix 11 apply to each later suffix.
    ''' </summary>
    Public Property AInLeftPos12 As Object
        Get
            Return cAInLeftPos12
        End Get
        Set(value As Object)
            cAInLeftPos12 = value
        End Set
    End Property

    Public Property AInTopPos12 As Object
        Get
            Return cAInTopPos12
        End Get
        Set(value As Object)
            cAInTopPos12 = value
        End Set
    End Property

    Public Property AInFontSize12 As Object
        Get
            Return cAInFontSize12
        End Get
        Set(value As Object)
            cAInFontSize12 = value
        End Set
    End Property

    ''' <summary>
    ''' Suffix 13 is the third readout of the 1x set and has fields separate from 12 and 14. Copying
    ''' a layout from one readout to another therefore means copying all three properties.
    ''' </summary>
    Public Property AInLeftPos13 As Object
        Get
            Return cAInLeftPos13
        End Get
        Set(value As Object)
            cAInLeftPos13 = value
        End Set
    End Property

    Public Property AInTopPos13 As Object
        Get
            Return cAInTopPos13
        End Get
        Set(value As Object)
            cAInTopPos13 = value
        End Set
    End Property

    Public Property AInFontSize13 As Object
        Get
            Return cAInFontSize13
        End Get
        Set(value As Object)
            cAInFontSize13 = value
        End Set
    End Property

    Public Property AInLeftPos14 As Object
        Get
            Return cAInLeftPos14
        End Get
        Set(value As Object)
            cAInLeftPos14 = value
        End Set
    End Property

    Public Property AInTopPos14 As Object
        Get
            Return cAInTopPos14
        End Get
        Set(value As Object)
            cAInTopPos14 = value
        End Set
    End Property

    Public Property AInFontSize14 As Object
        Get
            Return cAInFontSize14
        End Get
        Set(value As Object)
            cAInFontSize14 = value
        End Set
    End Property

    ''' <summary>
    ''' The 2x readouts keep the same triple layout and Integer rules as the 1x readouts.
    ''' </summary>
    Public Property AInLeftPos21 As Object
        Get
            ' The 2x set starts the three-property pattern again. Suffix 21 belongs to the 2x set
            ' and 12 to the 1x set, so swapping the two digits addresses a different readout.
            Return cAInLeftPos21
        End Get
        Set(value As Object)
            cAInLeftPos21 = value
        End Set
    End Property

    Public Property AInTopPos21 As Object
        Get
            Return cAInTopPos21
        End Get
        Set(value As Object)
            cAInTopPos21 = value
        End Set
    End Property

    Public Property AInFontSize21 As Object
        Get
            Return cAInFontSize21
        End Get
        Set(value As Object)
            cAInFontSize21 = value
        End Set
    End Property

    Public Property AInLeftPos22 As Object
        Get
            Return cAInLeftPos22
        End Get
        Set(value As Object)
            cAInLeftPos22 = value
        End Set
    End Property

    Public Property AInTopPos22 As Object
        Get
            Return cAInTopPos22
        End Get
        Set(value As Object)
            cAInTopPos22 = value
        End Set
    End Property

    Public Property AInFontSize22 As Object
        Get
            Return cAInFontSize22
        End Get
        Set(value As Object)
            cAInFontSize22 = value
        End Set
    End Property

    Public Property AInLeftPos23 As Object
        Get
            Return cAInLeftPos23
        End Get
        Set(value As Object)
            cAInLeftPos23 = value
        End Set
    End Property

    Public Property AInTopPos23 As Object
        Get
            Return cAInTopPos23
        End Get
        Set(value As Object)
            cAInTopPos23 = value
        End Set
    End Property

    ''' <summary>
    ''' Each font size is stored per readout. Changing AInFontSize23 resizes only that readout, and
    ''' a set-wide change means writing 21 to 24 one by one.
    ''' </summary>
    Public Property AInFontSize23 As Object
        Get
            Return cAInFontSize23
        End Get
        Set(value As Object)
            cAInFontSize23 = value
        End Set
    End Property

    Public Property AInLeftPos24 As Object
        Get
            Return cAInLeftPos24
        End Get
        Set(value As Object)
            cAInLeftPos24 = value
        End Set
    End Property

    Public Property AInTopPos24 As Object
        Get
            Return cAInTopPos24
        End Get
        Set(value As Object)
            cAInTopPos24 = value
        End Set
    End Property

    Public Property AInFontSize24 As Object
        Get
            Return cAInFontSize24
        End Get
        Set(value As Object)
            cAInFontSize24 = value
        End Set
    End Property

    ''' <summary>
    ''' The 3x readouts keep the same triple layout and Integer rules.
    ''' </summary>
    Public Property AInLeftPos31 As Object
        Get
            ' The 3x set repeats the same pattern. Its fields are distinct from those of the 1x
            ' and 2x sets, so no value carries over between sets.
            Return cAInLeftPos31
        End Get
        Set(value As Object)
            cAInLeftPos31 = value
        End Set
    End Property

    Public Property AInTopPos31 As Object
        Get
            Return cAInTopPos31
        End Get
        Set(value As Object)
            cAInTopPos31 = value
        End Set
    End Property

    Public Property AInFontSize31 As Object
        Get
            Return cAInFontSize31
        End Get
        Set(value As Object)
            cAInFontSize31 = value
        End Set
    End Property

    Public Property AInLeftPos32 As Object
        Get
            Return cAInLeftPos32
        End Get
        Set(value As Object)
            cAInLeftPos32 = value
        End Set
    End Property

    Public Property AInTopPos32 As Object
        Get
            Return cAInTopPos32
        End Get
        Set(value As Object)
            cAInTopPos32 = value
        End Set
    End Property

    Public Property AInFontSize32 As Object
        Get
            Return cAInFontSize32
        End Get
        Set(value As Object)
            cAInFontSize32 = value
        End Set
    End Property

    Public Property AInLeftPos33 As Object
        Get
            Return cAInLeftPos33
        End Get
        Set(value As Object)
            cAInLeftPos33 = value
        End Set
    End Property

    Public Property AInTopPos33 As Object
        Get
            Return cAInTopPos33
        End Get
        Set(value As Object)
            cAInTopPos33 = value
        End Set
    End Property

    Public Property AInFontSize33 As Object
        Get
            Return cAInFontSize33
        End Get
        Set(value As Object)
            cAInFontSize33 = value
        End Set
    End Property

    Public Property AInLeftPos34 As Object
        Get
            Return cAInLeftPos34
        End Get
        Set(value As Object)
            cAInLeftPos34 = value
        End Set
    End Property

    Public Property AInTopPos34 As Object
        Get
            Return cAInTopPos34
        End Get
        Set(value As Object)
            cAInTopPos34 = value
        End Set
    End Property

    Public Property AInFontSize34 As Object
        Get
            Return cAInFontSize34
        End Get
        Set(value As Object)
            cAInFontSize34 = value
        End Set
    End Property

    ''' <summary>
    ''' The 4x readouts keep the same triple layout and Integer rules.
    ''' </summary>
    Public Property AInLeftPos41 As Object
        Get
            ' The 4x set uses the same three-property pattern, beginning with suffix 41.
            Return cAInLeftPos41
        End Get
        Set(value As Object)
            cAInLeftPos41 = value
        End Set
    End Property

    Public Property AInTopPos41 As Object
        Get
            Return cAInTopPos41
        End Get
        Set(value As Object)
            cAInTopPos41 = value
        End Set
    End Property

    Public Property AInFontSize41 As Object
        Get
            Return cAInFontSize41
        End Get
        Set(value As Object)
            cAInFontSize41 = value
        End Set
    End Property

    ''' <summary>
    ''' Like every left position here, this property stores one coordinate and nothing more. Writing
    ''' it has no effect on AInLeftPos41 or on any other readout.
    ''' </summary>
    Public Property AInLeftPos42 As Object
        Get
            Return cAInLeftPos42
        End Get
        Set(value As Object)
            cAInLeftPos42 = value
        End Set
    End Property
End Class
