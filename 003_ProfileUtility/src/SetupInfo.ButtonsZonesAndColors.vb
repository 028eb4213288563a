Imports System.Data.OleDb
Imports System.Xml.Serialization

Partial Public Class SetupInfo

#Region "Private Field Members"


#End Region

#Region "Public Properties"


    ''' <summary>
    ''' Every property narrows an Object into a typed field, so this file builds only with Option
    ''' Strict Off. The conversion runs in each setter at run time, not at compile time.
    ''' </summary>
    Public Property BandHigh2() As Object
        Get
            ' Assigning to the property name supplies the return value. Reading a String property
            ' that was never set returns Nothing, not an empty string.
            BandHigh2 = cBandHigh2
        End Get
        Set(ByVal Value As Object)
            ' The String setters turn True into "True" and the Integer 5 into "5", while Nothing
            ' stays Nothing. A value with no conversion to String throws before the field changes.
            cBandHigh2 = Value
        End Set
    End Property

    ''' <summary>
    ''' BandLow2 reads and writes only its own field, so nothing here compares it with BandHigh2. A
    ''' low value above the high value is stored as given, and any ordering check between the two
    ''' has to be made by the caller before setting either one.
    ''' </summary>
    Public Property BandLow2() As Object
        Get
            ' The getter returns through the implicit variable that carries the property's name.
            ' Every getter in this file assigns that variable on its single line, so none of them
            ' falls through to Nothing; a Nothing result can only come from the field itself.
            BandLow2 = cBandLow2
        End Get
        Set(ByVal Value As Object)
            ' Setting the value here does not touch BandLowCkBx or BandLowCkBx2. A caller that
            ' clears the value and also wants the matching check box cleared must set both
            ' properties.
            cBandLow2 = Value
        End Set
    End Property

    ''' <summary>
    ''' The band check boxes come as an unnumbered high and low pair plus a second pair ending in 2.
    ''' A caller that builds these names from a number finds no BandHighCkBx1, because the first
    ''' pair carries no digit at all.
    ''' </summary>
    Public Property BandHighCkBx() As Object
        Get
            ' Returns a boxed Boolean, which is False if never set. It never returns the text
            ' "True" or "False".
            BandHighCkBx = cBandHighCkBx
        End Get
        Set(ByVal Value As Object)
            ' Any conversion failure happens before the assignment, so the previous flag value
            ' survives the exception.
            cBandHighCkBx = Value
        End Set
    End Property

    ''' <summary>
    ''' BandLowCkBx and BandHighCkBx use separate fields, so both may be set at once. Nothing here
    ''' makes them mutually exclusive.
    ''' </summary>
    Public Property BandLowCkBx() As Object
        Get
            BandLowCkBx = cBandLowCkBx
        End Get
        Set(ByVal Value As Object)
            ' Any conversion from the Object argument to the field's declared type happens in this
            ' one assignment. The setter adds no check of its own before or after it.
            cBandLowCkBx = Value
        End Set
    End Property

    ''' <summary>
    ''' BandHighCkBx2 is independent of BandHighCkBx. Setting the second pair leaves the first pair
    ''' as it was, and the reverse holds too.
    ''' </summary>
    Public Property BandHighCkBx2() As Object
        Get
            BandHighCkBx2 = cBandHighCkBx2
        End Get
        Set(ByVal Value As Object)
            cBandHighCkBx2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Like the other band members, this is a plain pass-through with no event or side effect. A
    ''' form showing the value has to reread it after a change.
    ''' </summary>
    Public Property BandLowCkBx2() As Object
        Get
            BandLowCkBx2 = cBandLowCkBx2
        End Get
        Set(ByVal Value As Object)
            cBandLowCkBx2 = Value
        End Set
    End Property

    ''' <summary>
    ''' The value comes back typed as Object. A caller compiled with Option Strict On needs an
    ''' explicit conversion such as CInt(setup.F4tNumber) before arithmetic or comparison, while
    ''' late-bound callers get the conversion at run time.
    ''' </summary>
    Public Property F4tNumber() As Object
        Get
            ' Returns a boxed Short, which is 0 if the property was never set. A caller cannot
            ' tell an unset number from a stored 0.
            F4tNumber = cF4tNumber
        End Get
        Set(ByVal Value As Object)
            ' The narrowing to Short happens here, so the conversion rules on the field apply to
            ' every caller. For example, the text "7" stores 7 and the Double 7.5 stores 8.
            cF4tNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' F4tName, F4tNumber and F4tNameColor are three independent fields. Changing the number
    ''' neither looks up nor resets the name or its colour, so a caller switching to another entry
    ''' must set all three.
    ''' </summary>
    Public Property F4tName() As Object
        Get
            F4tName = cF4tName
        End Get
        Set(ByVal Value As Object)
            ' The name is stored exactly as passed, including leading or trailing spaces and
            ' duplicates of other names.
            cF4tName = Value
        End Set
    End Property

    Public Property F4tNameColor() As Object
        Get
            ' The name colour is text, so it follows the same rule as Color1 to Color28.
            F4tNameColor = cF4TNameColor
        End Get
        Set(ByVal Value As Object)
            ' The field spelling differs in case from the property, but Visual Basic names ignore
            ' case, so both refer to this one field.
            cF4TNameColor = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this file sets SaveFlag when another property changes. A caller that uses it to
    ''' mark unsaved edits must set it itself after each change and clear it after saving.
    ''' </summary>
    Public Property SaveFlag() As Object
        Get
            SaveFlag = cSaveFlag
        End Get
        Set(ByVal Value As Object)
            ' This holds no lock and does no comparison with the old value, so writing the same
            ' value twice has the same effect as writing it once.
            cSaveFlag = Value
        End Set
    End Property

    Public Property IPAddress() As Object
        Get
            ' Returns whatever text was last stored, with no check that it forms an address.
            IPAddress = cIPAddress
        End Get
        Set(ByVal Value As Object)
            ' Because the parameter is Object, any argument compiles. Whether a given type is
            ' accepted is decided only at run time by the conversion into the field.
            cIPAddress = Value
        End Set
    End Property

    '5/6/09
    Public Property EventText1() As Object
        Get
            ' Event texts may be Nothing, empty or repeated. Callers that put them on controls get
            ' whatever was stored.
            EventText1 = cEventText1
        End Get
        Set(ByVal Value As Object)
            ' The event texts pair by number with OutButton1 to OutButton9, nine of each. A loop
            ' from 1 to 9 covers both groups, while a loop to 10 asks for names that do not exist.
            cEventText1 = Value
        End Set
    End Property

    Public Property EventText2() As Object
        Get
            EventText2 = cEventText2
        End Get
        Set(ByVal Value As Object)
            ' Each numbered event property has its own field. Writing EventText2 cannot overwrite
            ' EventText1 or EventText3, however the values relate.
            cEventText2 = Value
        End Set
    End Property

    Public Property EventText3() As Object
        Get
            EventText3 = cEventText3
        End Get
        Set(ByVal Value As Object)
            cEventText3 = Value
        End Set
    End Property

    Public Property EventText4() As Object
        Get
            EventText4 = cEventText4
        End Get
        Set(ByVal Value As Object)
            ' The number in the name is the only link between this text and OutButton4. Renaming
            ' either property breaks any code that pairs them by building the name from a number.
            cEventText4 = Value
        End Set
    End Property

    Public Property EventText5() As Object
        Get
            EventText5 = cEventText5
        End Get
        Set(ByVal Value As Object)
            cEventText5 = Value
        End Set
    End Property

    Public Property EventText6() As Object
        Get
            EventText6 = cEventText6
        End Get
        Set(ByVal Value As Object)
            ' The getter returns the field's current contents. A caller that keeps the returned
            ' value keeps what was stored at the time of the call, not a live view of later writes
            ' through the setter.
            cEventText6 = Value
        End Set
    End Property

    Public Property EventText7() As Object
        Get
            EventText7 = cEventText7
        End Get
        Set(ByVal Value As Object)
            cEventText7 = Value
        End Set
    End Property

    Public Property EventText8() As Object
        Get
            EventText8 = cEventText8
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other event texts. The value is neither trimmed
            ' nor limited in length.
            cEventText8 = Value
        End Set
    End Property

    Public Property EventText9() As Object
        Get
            EventText9 = cEventText9
        End Get
        Set(ByVal Value As Object)
            ' EventText9 is the highest event number here, so it marks the upper bound of the
            ' event group.
            cEventText9 = Value
        End Set
    End Property

    Public Property OutButton1() As Object
        Get
            ' Output button texts are kept separately from the event texts. Changing one does not
            ' change its same-numbered partner.
            OutButton1 = cOutButton1
        End Get
        Set(ByVal Value As Object)
            ' Setting an output button text leaves its field as the only copy held here. Nothing
            ' else in this file mirrors or caches it.
            cOutButton1 = Value
        End Set
    End Property

    Public Property OutButton2() As Object
        Get
            OutButton2 = cOutButton2
        End Get
        Set(ByVal Value As Object)
            cOutButton2 = Value
        End Set
    End Property

    Public Property OutButton3() As Object
        Get
            OutButton3 = cOutButton3
        End Get
        Set(ByVal Value As Object)
            cOutButton3 = Value
        End Set
    End Property

    Public Property OutButton4() As Object
        Get
            OutButton4 = cOutButton4
        End Get
        Set(ByVal Value As Object)
            ' Output buttons are numbered without gaps from 1 to 9, the same range as the event
            ' texts, so one index variable can drive both groups.
            cOutButton4 = Value
        End Set
    End Property

    Public Property OutButton5() As Object
        Get
            OutButton5 = cOutButton5
        End Get
        Set(ByVal Value As Object)
            cOutButton5 = Value
        End Set
    End Property

    Public Property OutButton6() As Object
        Get
            OutButton6 = cOutButton6
        End Get
        Set(ByVal Value As Object)
            cOutButton6 = Value
        End Set
    End Property

    Public Property OutButton7() As Object
        Get
            OutButton7 = cOutButton7
        End Get
        Set(ByVal Value As Object)
            cOutButton7 = Value
        End Set
    End Property

    Public Property OutButton8() As Object
        Get
            OutButton8 = cOutButton8
        End Get
        Set(ByVal Value As Object)
            cOutButton8 = Value
        End Set
    End Property

    Public Property OutButton9() As Object
        Get
            OutButton9 = cOutButton9
        End Get
        Set(ByVal Value As Object)
            ' OutButton9 closes the output group. Code that walks the alarm group next must stop
            ' one number earlier, because that group ends at 8.
            cOutButton9 = Value
        End Set
    End Property

    '5/7/13
    Public Property AlarmText1() As Object
        Get
            ' Alarm texts start at 1 and stop at 8. No AlarmText9 exists, and nothing stops a
            ' caller from expecting one.
            AlarmText1 = cAlarmText1
        End Get
        Set(ByVal Value As Object)
            ' The alarm texts pair by number with AlarmButton1 to AlarmButton8. The two groups
            ' share one range, so a single loop from 1 to 8 can reach both.
            cAlarmText1 = Value
        End Set
    End Property

    Public Property AlarmText2() As Object
        Get
            AlarmText2 = cAlarmText2
        End Get
        Set(ByVal Value As Object)
            cAlarmText2 = Value
        End Set
    End Property

    Public Property AlarmText3() As Object
        Get
            AlarmText3 = cAlarmText3
        End Get
        Set(ByVal Value As Object)
            cAlarmText3 = Value
        End Set
    End Property

    Public Property AlarmText4() As Object
        Get
            AlarmText4 = cAlarmText4
        End Get
        Set(ByVal Value As Object)
            ' This stores the text as given, so an alarm text may be identical to an event text or
            ' to another alarm text without any error.
            cAlarmText4 = Value
        End Set
    End Property

    Public Property AlarmText5() As Object
        Get
            AlarmText5 = cAlarmText5
        End Get
        Set(ByVal Value As Object)
            cAlarmText5 = Value
        End Set
    End Property

    Public Property AlarmText6() As Object
        Get
            AlarmText6 = cAlarmText6
        End Get
        Set(ByVal Value As Object)
            cAlarmText6 = Value
        End Set
    End Property

    Public Property AlarmText7() As Object
        Get
            AlarmText7 = cAlarmText7
        End Get
        Set(ByVal Value As Object)
            cAlarmText7 = Value
        End Set
    End Property

    Public Property AlarmText8() As Object
        Get
            AlarmText8 = cAlarmText8
        End Get
        Set(ByVal Value As Object)
            ' AlarmText8 is the last alarm text. A caller that walks the alarm texts together with
            ' the event texts, which go to 9, needs a separate bound for each group.
            cAlarmText8 = Value
        End Set
    End Property

    Public Property AlarmButton1() As Object
        Get
            ' Alarm button texts follow the String conversion rules, so setting a Boolean stores
            ' "True" or "False".
            AlarmButton1 = cAlarmButton1
        End Get
        Set(ByVal Value As Object)
            ' Alarm button fields are independent of the alarm texts. Setting a button leaves the
            ' matching text alone, and the reverse holds too.
            cAlarmButton1 = Value
        End Set
    End Property

    Public Property AlarmButton2() As Object
        Get
            AlarmButton2 = cAlarmButton2
        End Get
        Set(ByVal Value As Object)
            cAlarmButton2 = Value
        End Set
    End Property

    Public Property AlarmButton3() As Object
        Get
            AlarmButton3 = cAlarmButton3
        End Get
        Set(ByVal Value As Object)
            cAlarmButton3 = Value
        End Set
    End Property

    Public Property AlarmButton4() As Object
        Get
            AlarmButton4 = cAlarmButton4
        End Get
        Set(ByVal Value As Object)
            cAlarmButton4 = Value
        End Set
    End Property

    Public Property AlarmButton5() As Object
        Get
            AlarmButton5 = cAlarmButton5
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other alarm buttons, with nothing to validate
            ' or notify.
            cAlarmButton5 = Value
        End Set
    End Property

    Public Property AlarmButton6() As Object
        Get
            AlarmButton6 = cAlarmButton6
        End Get
        Set(ByVal Value As Object)
            cAlarmButton6 = Value
        End Set
    End Property

    Public Property AlarmButton7() As Object
        Get
            AlarmButton7 = cAlarmButton7
        End Get
        Set(ByVal Value As Object)
            cAlarmButton7 = Value
        End Set
    End Property

    Public Property AlarmButton8() As Object
        Get
            AlarmButton8 = cAlarmButton8
        End Get
        Set(ByVal Value As Object)
            ' AlarmButton8 is the last alarm button, matching AlarmText8 by number.
            cAlarmButton8 = Value
        End Set
    End Property

    '9/6/13
    Public Property CellButton() As Object
        Get
            ' There is a single cell button, with no number attached.
            CellButton = cCellButton
        End Get
        Set(ByVal Value As Object)
            ' CellButton stands alone. No loop over a numbered group reaches it, so code that
            ' copies every button must name it separately.
            cCellButton = Value
        End Set
    End Property

    '10/31/13
    Public Property VarButton5() As Object
        Get
            ' Var buttons start at 5. A loop from 1 to 4 here finds no property.
            VarButton5 = cVarButton5
        End Get
        Set(ByVal Value As Object)
            ' Each number from 5 to 12 has five related properties: VarButton, VarText, the type
            ' property, VarAnalog and VarReadOnlyCkBx. The number is their only link, and none of
            ' them reads or writes another's field.
            cVarButton5 = Value
        End Set
    End Property
    Public Property VarButton6() As Object
        Get
            VarButton6 = cVarButton6
        End Get
        Set(ByVal Value As Object)
            ' Var buttons run without gaps from 5 to 12, eight in all.
            cVarButton6 = Value
        End Set
    End Property
    Public Property VarButton7() As Object
        Get
            VarButton7 = cVarButton7
        End Get
        Set(ByVal Value As Object)
            cVarButton7 = Value
        End Set
    End Property
    Public Property VarButton8() As Object
        Get
            VarButton8 = cVarButton8
        End Get
        Set(ByVal Value As Object)
            cVarButton8 = Value
        End Set
    End Property
    Public Property VarButton9() As Object
        Get
            VarButton9 = cVarButton9
        End Get
        Set(ByVal Value As Object)
            cVarButton9 = Value
        End Set
    End Property
    Public Property VarButton10() As Object
        Get
            VarButton10 = cVarButton10
        End Get
        Set(ByVal Value As Object)
            cVarButton10 = Value
        End Set
    End Property
    Public Property VarButton11() As Object
        Get
            VarButton11 = cVarButton11
        End Get
        Set(ByVal Value As Object)
            cVarButton11 = Value
        End Set
    End Property
    Public Property VarButton12() As Object
        Get
            VarButton12 = cVarButton12
        End Get
        Set(ByVal Value As Object)
            ' VarButton12 is the upper end of the var range shared by every var group in this
            ' file.
            cVarButton12 = Value
        End Set
    End Property

    Public Property VarText5() As Object
        Get
            ' Var texts are plain text, tied to their buttons only by the shared number.
            VarText5 = cVarText5
        End Get
        Set(ByVal Value As Object)
            ' Setting the text does not set the button with the same number. A caller that updates
            ' a var row has to set each member of that row.
            cVarText5 = Value
        End Set
    End Property

    Public Property VarText6() As Object
        Get
            VarText6 = cVarText6
        End Get
        Set(ByVal Value As Object)
            cVarText6 = Value
        End Set
    End Property

    Public Property VarText7() As Object
        Get
            VarText7 = cVarText7
        End Get
        Set(ByVal Value As Object)
            cVarText7 = Value
        End Set
    End Property

    Public Property VarText8() As Object
        Get
            VarText8 = cVarText8
        End Get
        Set(ByVal Value As Object)
            cVarText8 = Value
        End Set
    End Property

    Public Property VarText9() As Object
        Get
            VarText9 = cVarText9
        End Get
        Set(ByVal Value As Object)
            cVarText9 = Value
        End Set
    End Property

    Public Property VarText10() As Object
        Get
            VarText10 = cVarText10
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other var texts. Nothing is trimmed, checked or
            ' paired here.
            cVarText10 = Value
        End Set
    End Property

    Public Property VarText11() As Object
        Get
            VarText11 = cVarText11
        End Get
        Set(ByVal Value As Object)
            cVarText11 = Value
        End Set
    End Property

    Public Property VarText12() As Object
        Get
            VarText12 = cVarText12
        End Get
        Set(ByVal Value As Object)
            cVarText12 = Value
        End Set
    End Property


    ''' <summary>
    ''' The type properties put the number in the middle of the name, so number 7 is Var7Type and
    ''' not VarType7. Code that builds names from a number needs a different pattern for this group
    ''' than for VarText or VarButton.
    ''' </summary>
    Public Property Var5Type() As Object
        Get
            ' Returns the stored type text as it stands, with no mapping to any enumeration.
            Var5Type = cVar5Type
        End Get
        Set(ByVal Value As Object)
            cVar5Type = Value
        End Set
    End Property

    Public Property Var6Type() As Object
        Get
            Var6Type = cVar6Type
        End Get
        Set(ByVal Value As Object)
            ' Like its siblings, this property keeps only the last value written. Earlier values
            ' are not kept.
            cVar6Type = Value
        End Set
    End Property

    Public Property Var7Type() As Object
        Get
            Var7Type = cVar7Type
        End Get
        Set(ByVal Value As Object)
            cVar7Type = Value
        End Set
    End Property

    Public Property Var8Type() As Object
        Get
            Var8Type = cVar8Type
        End Get
        Set(ByVal Value As Object)
            cVar8Type = Value
        End Set
    End Property

    Public Property Var9Type() As Object
        Get
            Var9Type = cVar9Type
        End Get
        Set(ByVal Value As Object)
            cVar9Type = Value
        End Set
    End Property

    Public Property Var10Type() As Object
        Get
            Var10Type = cVar10Type
        End Get
        Set(ByVal Value As Object)
            cVar10Type = Value
        End Set
    End Property

    Public Property Var11Type() As Object
        Get
            Var11Type = cVar11Type
        End Get
        Set(ByVal Value As Object)
            cVar11Type = Value
        End Set
    End Property

    Public Property Var12Type() As Object
        Get
            Var12Type = cVar12Type
        End Get
        Set(ByVal Value As Object)
            ' Var12Type closes the type group at the same upper bound as the other var groups.
            cVar12Type = Value
        End Set
    End Property

    '4/28/16
    Public Property VarAnalog5() As Object
        Get
            ' Analog values are held as text, not as numbers. A number passed in is turned into
            ' its string form, so arithmetic on the value read back works on text until the caller
            ' converts it.
            VarAnalog5 = cVarAnalog5
        End Get
        Set(ByVal Value As Object)
            ' The stored analog value is unrelated to Var5Type. Nothing here checks that an analog
            ' value matches its type, so the caller decides what a mismatch means.
            cVarAnalog5 = Value
        End Set
    End Property
    Public Property VarAnalog6() As Object
        Get
            VarAnalog6 = cVarAnalog6
        End Get
        Set(ByVal Value As Object)
            cVarAnalog6 = Value
        End Set
    End Property
    Public Property VarAnalog7() As Object
        Get
            VarAnalog7 = cVarAnalog7
        End Get
        Set(ByVal Value As Object)
            cVarAnalog7 = Value
        End Set
    End Property
    Public Property VarAnalog8() As Object
        Get
            VarAnalog8 = cVarAnalog8
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other analog values, one field for each number
            ' from 5 to 12.
            cVarAnalog8 = Value
        End Set
    End Property
    Public Property VarAnalog9() As Object
        Get
            VarAnalog9 = cVarAnalog9
        End Get
        Set(ByVal Value As Object)
            cVarAnalog9 = Value
        End Set
    End Property
    Public Property VarAnalog10() As Object
        Get
            VarAnalog10 = cVarAnalog10
        End Get
        Set(ByVal Value As Object)
            cVarAnalog10 = Value
        End Set
    End Property
    Public Property VarAnalog11() As Object
        Get
            VarAnalog11 = cVarAnalog11
        End Get
        Set(ByVal Value As Object)
            cVarAnalog11 = Value
        End Set
    End Property
    Public Property VarAnalog12() As Object
        Get
            VarAnalog12 = cVarAnalog12
        End Get
        Set(ByVal Value As Object)
            ' VarAnalog12 is the last analog value.
            cVarAnalog12 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx5() As Object
        Get
            ' Returns a boxed Boolean, which is False until it is set.
            VarReadOnlyCkBx5 = cVarReadOnlyCkBx5
        End Get
        Set(ByVal Value As Object)
            ' Marking a var read-only here changes only this field. Enforcing read-only behaviour
            ' on VarText5 or VarAnalog5 is left to whatever code reads this value.
            cVarReadOnlyCkBx5 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx6() As Object
        Get
            VarReadOnlyCkBx6 = cVarReadOnlyCkBx6
        End Get
        Set(ByVal Value As Object)
            cVarReadOnlyCkBx6 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx7() As Object
        Get
            VarReadOnlyCkBx7 = cVarReadOnlyCkBx7
        End Get
        Set(ByVal Value As Object)
            cVarReadOnlyCkBx7 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx8() As Object
        Get
            VarReadOnlyCkBx8 = cVarReadOnlyCkBx8
        End Get
        Set(ByVal Value As Object)
            cVarReadOnlyCkBx8 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx9() As Object
        Get
            VarReadOnlyCkBx9 = cVarReadOnlyCkBx9
        End Get
        Set(ByVal Value As Object)
            ' The read-only flags do not block the setters in this file. Every Var property stays
            ' writable whatever its flag holds.
            cVarReadOnlyCkBx9 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx10() As Object
        Get
            VarReadOnlyCkBx10 = cVarReadOnlyCkBx10
        End Get
        Set(ByVal Value As Object)
            cVarReadOnlyCkBx10 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx11() As Object
        Get
            VarReadOnlyCkBx11 = cVarReadOnlyCkBx11
        End Get
        Set(ByVal Value As Object)
            cVarReadOnlyCkBx11 = Value
        End Set
    End Property

    Public Property VarReadOnlyCkBx12() As Object
        Get
            VarReadOnlyCkBx12 = cVarReadOnlyCkBx12
        End Get
        Set(ByVal Value As Object)
            ' VarReadOnlyCkBx12 closes the read-only group at the same bound as the other var
            ' groups.
            cVarReadOnlyCkBx12 = Value
        End Set
    End Property


    '11/13/13 Zone page has 5750 hardcoded as of now
    Public Property ZoneButton1() As Object
        Get
            ' Zone buttons are numbered 1 to 8, and each has a matching zone name and zone loop
            ' choice by number.
            ZoneButton1 = cZoneButton1
        End Get
        Set(ByVal Value As Object)
            ' Zone buttons, names and loop choices each run from 1 to 8. They are kept in three
            ' separate field sets, so a caller that clears one zone must set all three members for
            ' that number.
            cZoneButton1 = Value
        End Set
    End Property

    Public Property ZoneButton2() As Object
        Get
            ZoneButton2 = cZoneButton2
        End Get
        Set(ByVal Value As Object)
            cZoneButton2 = Value
        End Set
    End Property

    Public Property ZoneButton3() As Object
        Get
            ZoneButton3 = cZoneButton3
        End Get
        Set(ByVal Value As Object)
            cZoneButton3 = Value
        End Set
    End Property

    Public Property ZoneButton4() As Object
        Get
            ZoneButton4 = cZoneButton4
        End Get
        Set(ByVal Value As Object)
            cZoneButton4 = Value
        End Set
    End Property

    Public Property ZoneButton5() As Object
        Get
            ZoneButton5 = cZoneButton5
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other zone buttons, with no link to the limit
            ' buttons.
            cZoneButton5 = Value
        End Set
    End Property

    Public Property ZoneButton6() As Object
        Get
            ZoneButton6 = cZoneButton6
        End Get
        Set(ByVal Value As Object)
            cZoneButton6 = Value
        End Set
    End Property

    Public Property ZoneButton7() As Object
        Get
            ZoneButton7 = cZoneButton7
        End Get
        Set(ByVal Value As Object)
            cZoneButton7 = Value
        End Set
    End Property

    Public Property ZoneButton8() As Object
        Get
            ZoneButton8 = cZoneButton8
        End Get
        Set(ByVal Value As Object)
            ' ZoneButton8 is the highest zone number, matching ZoneName8 and ZoneLoopComboBox8.
            cZoneButton8 = Value
        End Set
    End Property

    '5/28/14
    Public Property LimitButton1() As Object
        Get
            ' There are two limit buttons, matched by number to two limit names and two limit slot
            ' choices.
            LimitButton1 = cLimitButton1
        End Get
        Set(ByVal Value As Object)
            ' LimitButton1 and LimitButton2 are the only limit buttons. Any loop over limits must
            ' stop at 2, well short of the zone bound of 8.
            cLimitButton1 = Value
        End Set
    End Property
    Public Property LimitButton2() As Object
        Get
            LimitButton2 = cLimitButton2
        End Get
        Set(ByVal Value As Object)
            cLimitButton2 = Value
        End Set
    End Property

    Public Property SlotTxBx11() As Object   'for 5750
        Get
            ' The sixteen slot texts are named by two digits from 11 to 44. Each one is a separate
            ' String with no grid structure behind it.
            SlotTxBx11 = cSlotTxBx11
        End Get
        Set(ByVal Value As Object)
            ' The two digits in each slot name are both between 1 and 4. Code that builds a name
            ' from a row r and a column c as "SlotTxBx" & r & c gets SlotTxBx32 for r = 3 and c =
            ' 2, and any digit outside 1 to 4 names no property.
            cSlotTxBx11 = Value
        End Set
    End Property
    Public Property SlotTxBx12() As Object
        Get
            SlotTxBx12 = cSlotTxBx12
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx12 = Value
        End Set
    End Property
    Public Property SlotTxBx13() As Object
        Get
            SlotTxBx13 = cSlotTxBx13
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx13 = Value
        End Set
    End Property
    Public Property SlotTxBx14() As Object
        Get
            SlotTxBx14 = cSlotTxBx14
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx14 = Value
        End Set
    End Property
    ''' <summary>
    ''' The trailing tag appears on SlotTxBx11, SlotTxBx21, SlotTxBx31 and SlotTxBx41, the members
    ''' whose second digit is 1. The setters treat tagged and untagged slots alike.
    ''' </summary>
    Public Property SlotTxBx21() As Object   'for 5750
        Get
            SlotTxBx21 = cSlotTxBx21
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx21 = Value
        End Set
    End Property
    Public Property SlotTxBx22() As Object
        Get
            SlotTxBx22 = cSlotTxBx22
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx22 = Value
        End Set
    End Property
    Public Property SlotTxBx23() As Object
        Get
            SlotTxBx23 = cSlotTxBx23
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx23 = Value
        End Set
    End Property
    Public Property SlotTxBx24() As Object
        Get
            SlotTxBx24 = cSlotTxBx24
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx24 = Value
        End Set
    End Property
    Public Property SlotTxBx31() As Object   'for 5750
        Get
            SlotTxBx31 = cSlotTxBx31
        End Get
        Set(ByVal Value As Object)
            ' Each slot has its own field, so writing SlotTxBx31 leaves the other members with
            ' first digit 3 as they were.
            cSlotTxBx31 = Value
        End Set
    End Property
    Public Property SlotTxBx32() As Object
        Get
            SlotTxBx32 = cSlotTxBx32
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx32 = Value
        End Set
    End Property
    Public Property SlotTxBx33() As Object
        Get
            SlotTxBx33 = cSlotTxBx33
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx33 = Value
        End Set
    End Property
    Public Property SlotTxBx34() As Object
        Get
            SlotTxBx34 = cSlotTxBx34
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx34 = Value
        End Set
    End Property
    Public Property SlotTxBx41() As Object   'for 5750
        Get
            SlotTxBx41 = cSlotTxBx41
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx41 = Value
        End Set
    End Property
    Public Property SlotTxBx42() As Object
        Get
            SlotTxBx42 = cSlotTxBx42
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx42 = Value
        End Set
    End Property
    Public Property SlotTxBx43() As Object
        Get
            SlotTxBx43 = cSlotTxBx43
        End Get
        Set(ByVal Value As Object)
            cSlotTxBx43 = Value
        End Set
    End Property
    Public Property SlotTxBx44() As Object
        Get
            SlotTxBx44 = cSlotTxBx44
        End Get
        Set(ByVal Value As Object)
            ' SlotTxBx44 is the last slot, with both digits at their highest value of 4.
            cSlotTxBx44 = Value
        End Set
    End Property

    '04/12/19
    Public Property LimitSlotComboBox1() As Object
        Get
            ' Returns a boxed Short, which is 0 if never set. Because 0 is also a valid first
            ' index, an unset choice reads the same as the first item.
            LimitSlotComboBox1 = cLimitSlotComboBox1
        End Get
        Set(ByVal Value As Object)
            ' A non-numeric string throws InvalidCastException here. The numeric string "2" stores
            ' 2.
            cLimitSlotComboBox1 = Value
        End Set
    End Property
    ''' <summary>
    ''' This mirrors LimitSlotComboBox1 for the second limit and keeps its own field, so the two
    ''' choices may hold the same value.
    ''' </summary>
    Public Property LimitSlotComboBox2() As Object
        Get
            LimitSlotComboBox2 = cLimitSlotComboBox2
        End Get
        Set(ByVal Value As Object)
            ' No range is checked against any list. An index beyond the choices offered where it
            ' is used is stored without error here.
            cLimitSlotComboBox2 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox1() As Object
        Get
            ZoneLoopComboBox1 = cZoneLoopComboBox1
        End Get
        Set(ByVal Value As Object)
            ' An Integer index larger than 32767 throws OverflowException when stored.
            cZoneLoopComboBox1 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox2() As Object
        Get
            ZoneLoopComboBox2 = cZoneLoopComboBox2
        End Get
        Set(ByVal Value As Object)
            ' Each zone loop choice is stored separately. Two zones may hold the same choice,
            ' because nothing here enforces that they differ.
            cZoneLoopComboBox2 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox3() As Object
        Get
            ZoneLoopComboBox3 = cZoneLoopComboBox3
        End Get
        Set(ByVal Value As Object)
            cZoneLoopComboBox3 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox4() As Object
        Get
            ZoneLoopComboBox4 = cZoneLoopComboBox4
        End Get
        Set(ByVal Value As Object)
            cZoneLoopComboBox4 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox5() As Object
        Get
            ZoneLoopComboBox5 = cZoneLoopComboBox5
        End Get
        Set(ByVal Value As Object)
            cZoneLoopComboBox5 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox6() As Object
        Get
            ZoneLoopComboBox6 = cZoneLoopComboBox6
        End Get
        Set(ByVal Value As Object)
            cZoneLoopComboBox6 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox7() As Object
        Get
            ZoneLoopComboBox7 = cZoneLoopComboBox7
        End Get
        Set(ByVal Value As Object)
            cZoneLoopComboBox7 = Value
        End Set
    End Property
    Public Property ZoneLoopComboBox8() As Object
        Get
            ZoneLoopComboBox8 = cZoneLoopComboBox8
        End Get
        Set(ByVal Value As Object)
            ' ZoneLoopComboBox8 closes the loop-choice group at the zone bound of 8.
            cZoneLoopComboBox8 = Value
        End Set
    End Property

    Public Property ZoneName1() As Object
        Get
            ' Zone names are not checked for uniqueness against one another or against the limit
            ' names.
            ZoneName1 = cZoneName1
        End Get
        Set(ByVal Value As Object)
            ' The name is stored verbatim, so an empty or repeated zone name is kept just as it
            ' was passed.
            cZoneName1 = Value
        End Set
    End Property
    Public Property ZoneName2() As Object
        Get
            ZoneName2 = cZoneName2
        End Get
        Set(ByVal Value As Object)
            cZoneName2 = Value
        End Set
    End Property
    Public Property ZoneName3() As Object
        Get
            ZoneName3 = cZoneName3
        End Get
        Set(ByVal Value As Object)
            cZoneName3 = Value
        End Set
    End Property
    Public Property ZoneName4() As Object
        Get
            ZoneName4 = cZoneName4
        End Get
        Set(ByVal Value As Object)
            cZoneName4 = Value
        End Set
    End Property
    Public Property ZoneName5() As Object
        Get
            ZoneName5 = cZoneName5
        End Get
        Set(ByVal Value As Object)
            cZoneName5 = Value
        End Set
    End Property
    Public Property ZoneName6() As Object
        Get
            ZoneName6 = cZoneName6
        End Get
        Set(ByVal Value As Object)
            cZoneName6 = Value
        End Set
    End Property
    Public Property ZoneName7() As Object
        Get
            ZoneName7 = cZoneName7
        End Get
        Set(ByVal Value As Object)
            cZoneName7 = Value
        End Set
    End Property
    Public Property ZoneName8() As Object
        Get
            ZoneName8 = cZoneName8
        End Get
        Set(ByVal Value As Object)
            cZoneName8 = Value
        End Set
    End Property
    Public Property LimitName1() As Object
        Get
            LimitName1 = cLimitName1
        End Get
        Set(ByVal Value As Object)
            ' LimitName1 and LimitName2 follow the same pass-through pattern as the zone names and
            ' pair by number with LimitButton1 and LimitButton2.
            cLimitName1 = Value
        End Set
    End Property
    Public Property LimitName2() As Object
        Get
            LimitName2 = cLimitName2
        End Get
        Set(ByVal Value As Object)
            cLimitName2 = Value
        End Set
    End Property

    '5/3/10
    Public Property Color1() As Object
        Get
            ' Reading a colour that was never set returns Nothing. Code that parses it into a
            ' Color has to handle that case.
            Color1 = cColor1
        End Get
        Set(ByVal Value As Object)
            ' This stores the text as given, without checking that it names a valid colour. A bad
            ' value fails only where it is later parsed.
            cColor1 = Value
        End Set
    End Property

    ''' <summary>
    ''' Colours 1 to 28 each have their own field. Setting one colour never changes another, and no
    ''' default colour is filled in for an unset slot.
    ''' </summary>
    Public Property Color2() As Object
        Get
            Color2 = cColor2
        End Get
        Set(ByVal Value As Object)
            cColor2 = Value
        End Set
    End Property
    Public Property Color3() As Object
        Get
            Color3 = cColor3
        End Get
        Set(ByVal Value As Object)
            cColor3 = Value
        End Set
    End Property
    Public Property Color4() As Object
        Get
            Color4 = cColor4
        End Get
        Set(ByVal Value As Object)
            cColor4 = Value
        End Set
    End Property
    Public Property Color5() As Object
        Get
            Color5 = cColor5
        End Get
        Set(ByVal Value As Object)
            cColor5 = Value
        End Set
    End Property
    Public Property Color6() As Object
        Get
            Color6 = cColor6
        End Get
        Set(ByVal Value As Object)
            cColor6 = Value
        End Set
    End Property
    Public Property Color7() As Object
        Get
            Color7 = cColor7
        End Get
        Set(ByVal Value As Object)
            cColor7 = Value
        End Set
    End Property
    Public Property Color8() As Object
        Get
            Color8 = cColor8
        End Get
        Set(ByVal Value As Object)
            cColor8 = Value
        End Set
    End Property
    Public Property Color9() As Object
        Get
            Color9 = cColor9
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as every other colour slot, without any parsing at
            ' this point.
            cColor9 = Value
        End Set
    End Property
    Public Property Color10() As Object
        Get
            Color10 = cColor10
        End Get
        Set(ByVal Value As Object)
            cColor10 = Value
        End Set
    End Property
    Public Property Color11() As Object
        Get
            Color11 = cColor11
        End Get
        Set(ByVal Value As Object)
            cColor11 = Value
        End Set
    End Property
    Public Property Color12() As Object
        Get
            Color12 = cColor12
        End Get
        Set(ByVal Value As Object)
            cColor12 = Value
        End Set
    End Property
    Public Property Color13() As Object
        Get
            Color13 = cColor13
        End Get
        Set(ByVal Value As Object)
            cColor13 = Value
        End Set
    End Property
    Public Property Color14() As Object
        Get
            Color14 = cColor14
        End Get
        Set(ByVal Value As Object)
            cColor14 = Value
        End Set
    End Property
    Public Property Color15() As Object
        Get
            Color15 = cColor15
        End Get
        Set(ByVal Value As Object)
            ' Like the others, Color15 keeps only the last value written. A caller that needs to
            ' undo a change must save the old value itself.
            cColor15 = Value
        End Set
    End Property
    Public Property Color16() As Object
        Get
            Color16 = cColor16
        End Get
        Set(ByVal Value As Object)
            cColor16 = Value
        End Set
    End Property
    Public Property Color17() As Object
        Get
            Color17 = cColor17
        End Get
        Set(ByVal Value As Object)
            cColor17 = Value
        End Set
    End Property
    Public Property Color18() As Object
        Get
            Color18 = cColor18
        End Get
        Set(ByVal Value As Object)
            cColor18 = Value
        End Set
    End Property
    Public Property Color19() As Object
        Get
            Color19 = cColor19
        End Get
        Set(ByVal Value As Object)
            cColor19 = Value
        End Set
    End Property
    Public Property Color20() As Object
        Get
            Color20 = cColor20
        End Get
        Set(ByVal Value As Object)
            cColor20 = Value
        End Set
    End Property
    Public Property Color21() As Object
        Get
            Color21 = cColor21
        End Get
        Set(ByVal Value As Object)
            ' This is the same pass-through as the other colour slots, with no ordering rule among
            ' them.
            cColor21 = Value
        End Set
    End Property
    Public Property Color22() As Object
        Get
            Color22 = cColor22
        End Get
        Set(ByVal Value As Object)
            cColor22 = Value
        End Set
    End Property
    Public Property Color23() As Object
        Get
            Color23 = cColor23
        End Get
        Set(ByVal Value As Object)
            cColor23 = Value
        End Set
    End Property
    Public Property Color24() As Object
        Get
            Color24 = cColor24
        End Get
        Set(ByVal Value As Object)
            cColor24 = Value
        End Set
    End Property
    Public Property Color25() As Object
        Get
            Color25 = cColor25
        End Get
        Set(ByVal Value As Object)
            cColor25 = Value
        End Set
    End Property
    Public Property Color26() As Object
        Get
            Color26 = cColor26
        End Get
        Set(ByVal Value As Object)
            cColor26 = Value
        End Set
    End Property
    Public Property Color27() As Object
        Get
            Color27 = cColor27
        End Get
        Set(ByVal Value As Object)
            cColor27 = Value
        End Set
    End Property
    Public Property Color28() As Object
        Get
            ' This is the last colour slot. Going past 28 needs a new field and a new property.
            Color28 = cColor28
        End Get
        Set(ByVal Value As Object)
            ' No property in this file depends on another having been set first, so callers may
            ' set members in any order.
            cColor28 = Value
        End Set
    End Property

#End Region

End Class
