' Holds layout settings for three families of items whose property names begin with AIn, AinValue
' and AinUnit; each item, keyed by a two-digit index such as 42 or 63, has a left position, a top
' position and a font size. Each property is a plain pass-through: its getter returns one backing
' field and its setter stores the incoming value into that same field, with no validation,
' conversion, event or side effect. All properties are typed Object and Option Strict is off, so
' callers may store values of any runtime type, and a numeric conversion happens only where a
' caller or the backing field's declared type forces it. No property reads or writes another
' property's field, so they can be set and read in any order, and an unset one yields whatever its
' field was initialised to.
Option Strict Off
Option Explicit On
Imports System
Imports System.Xml.XPath
Imports Profile.Utility._Setup
Imports System.Xml.Serialization

Partial Class SetupInfo

    '===============================================================
    'PRIVATE VARIABLES
    '===============================================================

#Region "Private Variables"





#End Region


    '===============================================================
    'PUBLIC PROPERTIES
    '===============================================================

#Region "Public Properties"

    ''' <summary>
    ''' Typed Object, so a caller can store a boxed Integer, a Double, a String or Nothing here; the
    ''' Integer named in the neighbouring documentation is a convention that the compiler does not
    ''' enforce.
    ''' </summary>
    Public Property AInTopPos42() As Object
        Get
            ' Inside Get, assigning to the property's own name sets the return value and does not
            ' recurse, so the getter returns exactly what cAInTopPos42 holds at the moment of the
            ' call.
            AInTopPos42 = cAInTopPos42
        End Get
        Set(ByVal Value As Object)
            ' Stores the caller's value as given, with no range check, type check or notification,
            ' so a negative or non-numeric value is accepted and only causes trouble where a
            ' consumer converts it.
            cAInTopPos42 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 4 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AInFontSize42() As Object
        Get
            ' The getter has no default of its own; if the field is still Nothing, a late-bound
            ' numeric use such as CInt(AInFontSize42) yields 0 rather than failing, which can hide
            ' a setting that was never made.
            AInFontSize42 = cAInFontSize42
        End Get
        Set(ByVal Value As Object)
            ' Writes only cAInFontSize42; the top position for index 42 keeps its own value, so
            ' changing a size never moves the item.
            cAInFontSize42 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 4 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos43() As Object
        Get
            ' No conversion happens on the way out: if the String "120" was stored, it comes back
            ' as a String, and AInLeftPos43 + 5 gives 125 only because Option Strict Off converts
            ' it at the caller.
            AInLeftPos43 = cAInLeftPos43
        End Get
        Set(ByVal Value As Object)
            ' The setter must name the same field as the getter above it; pointing it at, say,
            ' cAInTopPos43 would still compile and would make two properties silently share one
            ' value.
            cAInLeftPos43 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 4 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos43() As Object
        Get
            ' Left and top are kept in separate fields, so the position for index 43 is only fully
            ' defined once both AInLeftPos43 and AInTopPos43 have been assigned.
            AInTopPos43 = cAInTopPos43
        End Get
        Set(ByVal Value As Object)
            ' With a ByVal Object parameter, a value type such as Integer arrives boxed, so a
            ' later change to the caller's own local variable does not reach the stored setting.
            cAInTopPos43 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 4 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize43() As Object
        Get
            ' Returned as Object, so a comparison with = under Option Strict Off is numeric: a
            ' stored Double 8.0 compares equal to the Integer 8.
            AInFontSize43 = cAInFontSize43
        End Get
        Set(ByVal Value As Object)
            ' No clamping is applied, so a zero or negative font size is stored as given; any
            ' lower bound has to be enforced by the code that reads the value.
            cAInFontSize43 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 4 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos44() As Object
        Get
            ' Index 44 has its own left, top and font size fields, like 42 and 43; no value here
            ' is derived from a neighbouring index.
            AInLeftPos44 = cAInLeftPos44
        End Get
        Set(ByVal Value As Object)
            ' Overwrites the previous value unconditionally; assigning the same value twice is
            ' harmless because nothing reacts to the change.
            cAInLeftPos44 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 4 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos44() As Object
        Get
            ' Calling a method on the result, such as AInTopPos44.ToString(), throws
            ' NullReferenceException while the field is Nothing, so readers that format the value
            ' should test for Nothing first.
            AInTopPos44 = cAInTopPos44
        End Get
        Set(ByVal Value As Object)
            ' Can be called before or after any other setter in this group, since it touches only
            ' cAInTopPos44.
            cAInTopPos44 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 4 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize44() As Object
        Get
            ' Reading has no side effect and does no work beyond the field read, so repeated reads
            ' without an intervening set return equal values.
            AInFontSize44 = cAInFontSize44
        End Get
        Set(ByVal Value As Object)
            ' Under Option Strict Off, an Integer, Short or Double can be assigned here without an
            ' explicit conversion; if the backing field has a narrower numeric type, that
            ' conversion and any OverflowException happen at this line.
            cAInFontSize44 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 5 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AInLeftPos51() As Object
        Get
            ' Rows 5 and 6 of the AIn family each carry all four index pairs, 1 to 4, with left,
            ' top and font size for each, twelve properties per row.
            AInLeftPos51 = cAInLeftPos51
        End Get
        Set(ByVal Value As Object)
            ' The value persists until the next assignment, because nothing in these accessors
            ' resets or recalculates it.
            cAInLeftPos51 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 5 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos51() As Object
        Get
            ' Typed callers need CInt or CType on this Object; CInt rounds halves to even, so a
            ' stored 12.5 becomes 12 and a stored 13.5 becomes 14.
            AInTopPos51 = cAInTopPos51
        End Get
        Set(ByVal Value As Object)
            ' Writes only cAInTopPos51; the left position and font size for index 51 are
            ' untouched.
            cAInTopPos51 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 5 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize51() As Object
        Get
            ' Returned without scaling or unit conversion, so a consumer receives exactly the
            ' number the caller stored.
            AInFontSize51 = cAInFontSize51
        End Get
        Set(ByVal Value As Object)
            ' Assigning Nothing here erases the previous setting; a later late-bound numeric read
            ' then treats it as zero.
            cAInFontSize51 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 5 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos52() As Object
        Get
            ' Left position 52 is not an offset from left position 51; each index names its own
            ' field, so every position has to be set explicitly.
            AInLeftPos52 = cAInLeftPos52
        End Get
        Set(ByVal Value As Object)
            ' Because the parameter is Object, passing a value of an unexpected type is not a
            ' compile error; it fails, if at all, wherever the value is later converted.
            cAInLeftPos52 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 5 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos52() As Object
        Get
            ' The getter neither caches nor recomputes, so it always reflects the most recent
            ' assignment to cAInTopPos52.
            AInTopPos52 = cAInTopPos52
        End Get
        Set(ByVal Value As Object)
            ' Each set replaces the whole value; there is no partial update or merge with what was
            ' stored before.
            cAInTopPos52 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 5 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize52() As Object
        Get
            ' Font size 52 shares nothing with font size 51; making a row's sizes uniform means
            ' assigning each FontSize property of that row in turn.
            AInFontSize52 = cAInFontSize52
        End Get
        Set(ByVal Value As Object)
            ' The order of assignments among setters does not matter, since no setter reads
            ' another field or calls another property.
            cAInFontSize52 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 5 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos53() As Object
        Get
            ' The Get block contains only the return assignment, so there is no lazy
            ' initialisation and no exception path of its own.
            AInLeftPos53 = cAInLeftPos53
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 53 as given; if a Boolean arrives, a later late-bound
            ' conversion turns True into -1, the Visual Basic numeric value for True.
            cAInLeftPos53 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 5 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos53() As Object
        Get
            ' Option Explicit On makes a reference to an undeclared field a compile error, so
            ' adding an index means declaring both the property and a field whose name matches it
            ' after the c prefix.
            AInTopPos53 = cAInTopPos53
        End Get
        Set(ByVal Value As Object)
            ' Writes cAInTopPos53 only; the left and font-size fields for 53 keep whatever they
            ' held.
            cAInTopPos53 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 5 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize53() As Object
        Get
            ' A stored DBNull.Value is returned unchanged, and CInt on it throws
            ' InvalidCastException, so values copied from a data source should be converted or
            ' defaulted before they are assigned.
            AInFontSize53 = cAInFontSize53
        End Get
        Set(ByVal Value As Object)
            ' No change tracking exists, so code that needs to know whether this size was altered
            ' must compare old and new values itself.
            cAInFontSize53 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 5 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos54() As Object
        Get
            ' Index 54 closes row 5; its three properties follow the same left, top, font size
            ' order as the earlier indices.
            AInLeftPos54 = cAInLeftPos54
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 54 as given; a Double such as 7.6 is kept unless the field's
            ' own type converts it, and a caller's CInt then gives 8.
            cAInLeftPos54 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 5 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos54() As Object
        Get
            ' Returns whatever cAInTopPos54 holds, including a value of a type other than Integer,
            ' since the Object return type hides the stored type from the compiler.
            AInTopPos54 = cAInTopPos54
        End Get
        Set(ByVal Value As Object)
            ' There is no locking, so if threads share one instance they must coordinate a write
            ' here with reads of the same property.
            cAInTopPos54 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 5 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize54() As Object
        Get
            ' Font size 54 is read straight from its field, so two instances of this class keep
            ' independent sizes only if each has been set separately.
            AInFontSize54 = cAInFontSize54
        End Get
        Set(ByVal Value As Object)
            ' Any Object is accepted, so the Integer contract described in the documentation is
            ' kept only by the callers that assign it.
            cAInFontSize54 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 6 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos61() As Object
        Get
            ' Row 6 of the AIn family starts at index 61 and mirrors row 5 one for one.
            AInLeftPos61 = cAInLeftPos61
        End Get
        Set(ByVal Value As Object)
            ' Writes cAInLeftPos61; the setter does not compare with the current value before
            ' storing.
            cAInLeftPos61 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 6 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos61() As Object
        Get
            ' Reading top position 61 has no dependency on left position 61, so either can be read
            ' before the other has been set.
            AInTopPos61 = cAInTopPos61
        End Get
        Set(ByVal Value As Object)
            ' The new value takes effect for any reader immediately after this assignment, with no
            ' apply or commit step.
            cAInTopPos61 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 6 1
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize61() As Object
        Get
            ' When the stored size is a String such as "10", a late-bound comparison AInFontSize61
            ' > 9 is numeric under Option Strict Off and evaluates to True.
            AInFontSize61 = cAInFontSize61
        End Get
        Set(ByVal Value As Object)
            ' Setting Nothing here stores Nothing, or the field type's default if it is a value
            ' type; in either case a late-bound numeric read yields 0.
            cAInFontSize61 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 6 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos62() As Object
        Get
            ' Left position 62 lives in its own field; no property in this group computes it from
            ' index 61.
            AInLeftPos62 = cAInLeftPos62
        End Get
        Set(ByVal Value As Object)
            ' The setter does not validate against other positions, so overlapping or identical
            ' coordinates for different indices are accepted.
            cAInLeftPos62 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 6 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos62() As Object
        Get
            ' Top position 62 is returned as Object; assigning the result to an Integer variable
            ' converts it implicitly only because Option Strict is off.
            AInTopPos62 = cAInTopPos62
        End Get
        Set(ByVal Value As Object)
            ' Stores cAInTopPos62 directly; writing the property name here instead of the field
            ' would call this setter again and never terminate.
            cAInTopPos62 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 6 2
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize62() As Object
        Get
            ' The getter returns the same field the setter below writes, so a stored value
            ' round-trips unchanged when the field is itself Object.
            AInFontSize62 = cAInFontSize62
        End Get
        Set(ByVal Value As Object)
            ' Font size 62 accepts any numeric type; a value too large for the field's declared
            ' type, if that type is narrower, raises OverflowException at this assignment.
            cAInFontSize62 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 6 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos63() As Object
        Get
            ' Left position 63 has no upper bound, so a value beyond any area where it is used is
            ' stored silently.
            AInLeftPos63 = cAInLeftPos63
        End Get
        Set(ByVal Value As Object)
            ' Replacing this value does not notify any consumer, so code that has already read it
            ' keeps the old number until it reads again.
            cAInLeftPos63 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 6 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos63() As Object
        Get
            ' Returns top position 63 exactly as stored, with no rounding applied here.
            AInTopPos63 = cAInTopPos63
        End Get
        Set(ByVal Value As Object)
            ' Assigning a Long such as 3000000000 compiles under Option Strict Off; it fails only
            ' if and where it is narrowed to Integer.
            cAInTopPos63 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 6 3
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize63() As Object
        Get
            ' Font size 63 is independent of font size 64 and of every AinValue and AinUnit size.
            AInFontSize63 = cAInFontSize63
        End Get
        Set(ByVal Value As Object)
            ' The whole setter is one assignment, so a failure can only come from converting the
            ' value to the field's type.
            cAInFontSize63 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 6 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInLeftPos64() As Object
        Get
            ' Index 64 is the last in the AIn family here; its three properties close the row.
            AInLeftPos64 = cAInLeftPos64
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 64 without comparing it with the other left positions in row 6.
            cAInLeftPos64 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 6 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInTopPos64() As Object
        Get
            ' A reader that needs an Integer should convert once and keep the result, because each
            ' read of this Object property is late-bound wherever arithmetic is applied to it.
            AInTopPos64 = cAInTopPos64
        End Get
        Set(ByVal Value As Object)
            ' Writes only cAInTopPos64; it has no effect on AinValueTopPos64 or AinUnit fields,
            ' which have separate backing fields.
            cAInTopPos64 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 6 4
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AInFontSize64() As Object
        Get
            ' Returns font size 64; like every getter in this group it never throws on its own,
            ' whatever the field holds.
            AInFontSize64 = cAInFontSize64
        End Get
        Set(ByVal Value As Object)
            ' Last AIn setter; a maintainer extending this family must add matching Get and Set
            ' pairs with distinct field names so no two properties share storage.
            cAInFontSize64 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 1 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos11() As Object
        Get
            ' The AinValue family starts here and covers index pairs 11 to 64, first digit 1 to 6
            ' and second digit 1 to 4, three properties each, 72 in all; its fields are separate
            ' from the AIn fields with the same digits.
            AinValueLeftPos11 = cAinValueLeftPos11
        End Get
        Set(ByVal Value As Object)
            ' AinValueLeftPos11 and AInLeftPos11 are separate properties: Visual Basic ignores
            ' case, but the rest of the names differ, so each has its own field.
            cAinValueLeftPos11 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 1 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos11() As Object
        Get
            ' Top position 11 of the AinValue family is read directly; it is not offset from the
            ' AIn top position with the same index.
            AinValueTopPos11 = cAinValueTopPos11
        End Get
        Set(ByVal Value As Object)
            ' Stores the value unchanged, so a caller that wants Integer semantics must convert
            ' before assigning or after reading.
            cAinValueTopPos11 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 1 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize11() As Object
        Get
            ' Font size 11 for AinValue is independent of the AIn font size with the same digits,
            ' so two items sharing an index can use different sizes.
            AinValueFontSize11 = cAinValueFontSize11
        End Get
        Set(ByVal Value As Object)
            ' No minimum or maximum is enforced; a size of 0 is stored just like any other number.
            cAinValueFontSize11 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 1 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos12() As Object
        Get
            ' Left position 12 is read from its own field; the digits only select the field and
            ' take no part in any calculation here.
            AinValueLeftPos12 = cAinValueLeftPos12
        End Get
        Set(ByVal Value As Object)
            ' Writing cAinValueLeftPos12 does not touch cAinValueLeftPos11 or cAinValueLeftPos13.
            cAinValueLeftPos12 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 1 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos12() As Object
        Get
            ' Returns top position 12 with no default; a caller that finds Nothing must choose its
            ' own fallback.
            AinValueTopPos12 = cAinValueTopPos12
        End Get
        Set(ByVal Value As Object)
            ' Replaces top position 12 in full; there is no history, so the previous value cannot
            ' be recovered once this runs.
            cAinValueTopPos12 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 1 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AinValueFontSize12() As Object
        Get
            ' The getter form, assigning to the property name, is the classic Visual Basic return
            ' style and behaves the same as a Return statement here.
            AinValueFontSize12 = cAinValueFontSize12
        End Get
        Set(ByVal Value As Object)
            ' Stores font size 12 as given, whatever its numeric type or sign.
            cAinValueFontSize12 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 1 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AinValueLeftPos13() As Object
        Get
            ' Left position 13 for AinValue follows the same pass-through pattern; nothing runs
            ' before or after the field read.
            AinValueLeftPos13 = cAinValueLeftPos13
        End Get
        Set(ByVal Value As Object)
            ' The setter neither raises an event nor marks the object as changed.
            cAinValueLeftPos13 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 1 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AinValueTopPos13() As Object
        Get
            ' Top position 13 is independent of top positions 12 and 14; spacing between them
            ' exists only if callers set it.
            AinValueTopPos13 = cAinValueTopPos13
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueTopPos13; as with every setter here, only the one field named on
            ' this line changes.
            cAinValueTopPos13 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 1 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize13() As Object
        Get
            ' Returns font size 13; a stored String "9" is returned as a String, and CInt converts
            ' it to 9 at the caller.
            AinValueFontSize13 = cAinValueFontSize13
        End Get
        Set(ByVal Value As Object)
            ' Any value, including one from another family's property, can be assigned here;
            ' copying AInFontSize13 into this property copies the stored value at that moment, not
            ' a link to it.
            cAinValueFontSize13 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 1 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos14() As Object
        Get
            ' Index 14 ends the first row of the AinValue family.
            AinValueLeftPos14 = cAinValueLeftPos14
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 14 without checking it against the other positions in row 1.
            cAinValueLeftPos14 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 1 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AinValueTopPos14() As Object
        Get
            ' Top position 14 is returned as stored; there is no conversion from other units.
            AinValueTopPos14 = cAinValueTopPos14
        End Get
        Set(ByVal Value As Object)
            ' A set here takes effect at once for every reader of this instance.
            cAinValueTopPos14 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 1 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize14() As Object
        Get
            ' Font size 14 comes back as Object, so Option Strict Off is what lets a caller assign
            ' it straight to an Integer variable.
            AinValueFontSize14 = cAinValueFontSize14
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueFontSize14 and nothing else.
            cAinValueFontSize14 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 2 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos21() As Object
        Get
            ' Row 2 of the AinValue family starts at index 21, with the same three properties per
            ' index as row 1.
            AinValueLeftPos21 = cAinValueLeftPos21
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 21 unchanged; negative values are kept as given.
            cAinValueLeftPos21 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 2 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos21() As Object
        Get
            ' Reading top position 21 before it has been set returns the field's initial value,
            ' which callers should not assume is a usable position.
            AinValueTopPos21 = cAinValueTopPos21
        End Get
        Set(ByVal Value As Object)
            ' Writes only cAinValueTopPos21.
            cAinValueTopPos21 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 2 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize21() As Object
        Get
            ' Returns font size 21; a value of True stored here would read as -1 through a
            ' late-bound CInt.
            AinValueFontSize21 = cAinValueFontSize21
        End Get
        Set(ByVal Value As Object)
            ' The setter has no guard against Nothing, so Nothing replaces any previously stored
            ' size.
            cAinValueFontSize21 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 2 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos22() As Object
        Get
            ' Left position 22 is stored on its own; nothing relates it to left position 21 or 23.
            AinValueLeftPos22 = cAinValueLeftPos22
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueLeftPos22 directly, not the property name, which would recurse.
            cAinValueLeftPos22 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 2 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos22() As Object
        Get
            ' Top position 22 is returned as stored; a Double 40.5 stays 40.5 until a caller
            ' converts it, and CInt then gives 40 under round-half-to-even.
            AinValueTopPos22 = cAinValueTopPos22
        End Get
        Set(ByVal Value As Object)
            ' Stores top position 22; any number of calls leave only the last value.
            cAinValueTopPos22 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 2 2 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize22() As Object
        Get
            ' Font size 22 is read from its own field, separate from every AIn and AinUnit size
            ' with the same digits.
            AinValueFontSize22 = cAinValueFontSize22
        End Get
        Set(ByVal Value As Object)
            ' Accepts any runtime type, so a conversion error surfaces only where the value is
            ' converted.
            cAinValueFontSize22 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 2 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos23() As Object
        Get
            ' Left position 23 is a plain field read with no side effects.
            AinValueLeftPos23 = cAinValueLeftPos23
        End Get
        Set(ByVal Value As Object)
            ' Replaces left position 23 without validation.
            cAinValueLeftPos23 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 2 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos23() As Object
        Get
            ' Returns top position 23; callers that need both coordinates must read left and top
            ' separately.
            AinValueTopPos23 = cAinValueTopPos23
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueTopPos23 only.
            cAinValueTopPos23 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 2 3 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize23() As Object
        Get
            ' Font size 23 comes back untouched; an unset field returns its initial value.
            AinValueFontSize23 = cAinValueFontSize23
        End Get
        Set(ByVal Value As Object)
            ' Stores font size 23 exactly as supplied.
            cAinValueFontSize23 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 2 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueLeftPos24() As Object
        Get
            ' Index 24 ends row 2 of the AinValue family.
            AinValueLeftPos24 = cAinValueLeftPos24
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueLeftPos24 and nothing else.
            cAinValueLeftPos24 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 2 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos24() As Object
        Get
            ' Top position 24 is returned as the Object held in its field.
            AinValueTopPos24 = cAinValueTopPos24
        End Get
        Set(ByVal Value As Object)
            ' Stores top position 24 with no range check.
            cAinValueTopPos24 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 2 4 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize24() As Object
        Get
            ' Returns font size 24; as with its neighbours, the stored runtime type is whatever
            ' the caller assigned, subject to the field's own type.
            AinValueFontSize24 = cAinValueFontSize24
        End Get
        Set(ByVal Value As Object)
            ' Writes cAinValueFontSize24 directly.
            cAinValueFontSize24 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Left Pos 3 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------

    Public Property AinValueLeftPos31() As Object
        Get
            ' Row 3 of the AinValue family starts at index 31.
            AinValueLeftPos31 = cAinValueLeftPos31
        End Get
        Set(ByVal Value As Object)
            ' Stores left position 31 as given.
            cAinValueLeftPos31 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Top Pos 3 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueTopPos31() As Object
        Get
            ' Top position 31 is independent of top position 21 in the row above; rows are not
            ' stacked by any calculation here.
            AinValueTopPos31 = cAinValueTopPos31
        End Get
        Set(ByVal Value As Object)
            ' Writes only cAinValueTopPos31.
            cAinValueTopPos31 = Value
        End Set
    End Property

    '''----------------------------------------------------------------------
    ''' <summary>
    ''' A In Font Size 3 1 Ain Value
    ''' </summary>
    ''' <value>Returns/Sets an <SeeAlso cref="Integer">integer</SeeAlso></value>
    ''' <remarks></remarks>
    '''----------------------------------------------------------------------
    Public Property AinValueFontSize31() As Object
        Get
            ' Returns font size 31 unchanged.
            AinValueFontSize31 = cAinValueFontSize31
        End Get
        Set(ByVal Value As Object)
            ' Stores font size 31 with no minimum enforced.
            cAinValueFontSize31 = Value
        End Set
    End Property

    ''' <summary>
    ''' From here the AinValue properties carry no documentation block, but they follow the same
    ''' left, top and font size pass-through pattern for index 32.
    ''' </summary>
    Public Property AinValueLeftPos32() As Object
        Get
            AinValueLeftPos32 = cAinValueLeftPos32
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos32 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 32 reads and writes cAinValueTopPos32 only; its getter and setter must keep
    ''' naming the same field.
    ''' </summary>
    Public Property AinValueTopPos32() As Object
        Get
            AinValueTopPos32 = cAinValueTopPos32
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos32 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 32 accepts any Object; a stored Nothing reads as 0 in late-bound arithmetic.
    ''' </summary>
    Public Property AinValueFontSize32() As Object
        Get
            AinValueFontSize32 = cAinValueFontSize32
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize32 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 33 for the AinValue family, a direct field pass-through with no validation.
    ''' </summary>
    Public Property AinValueLeftPos33() As Object
        Get
            AinValueLeftPos33 = cAinValueLeftPos33
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos33 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 33 is independent of the left position for 33; the two must be set separately.
    ''' </summary>
    Public Property AinValueTopPos33() As Object
        Get
            AinValueTopPos33 = cAinValueTopPos33
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos33 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 33 is returned exactly as stored, with no scaling.
    ''' </summary>
    Public Property AinValueFontSize33() As Object
        Get
            AinValueFontSize33 = cAinValueFontSize33
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize33 = Value
        End Set
    End Property

    ''' <summary>
    ''' Index 34 ends row 3 of the AinValue family; left position 34 is stored in its own field.
    ''' </summary>
    Public Property AinValueLeftPos34() As Object
        Get
            AinValueLeftPos34 = cAinValueLeftPos34
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos34 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 34 has no default in its getter, so an unset value yields the field's initial
    ''' content.
    ''' </summary>
    Public Property AinValueTopPos34() As Object
        Get
            AinValueTopPos34 = cAinValueTopPos34
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos34 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 34; any numeric type can be stored, and a late-bound comparison with an Integer
    ''' compares numerically.
    ''' </summary>
    Public Property AinValueFontSize34() As Object
        Get
            AinValueFontSize34 = cAinValueFontSize34
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize34 = Value
        End Set
    End Property


    ''' <summary>
    ''' Row 4 of the AinValue family starts at index 41, separate from the AIn and AinUnit
    ''' properties with the same digits.
    ''' </summary>
    Public Property AinValueLeftPos41() As Object
        Get
            AinValueLeftPos41 = cAinValueLeftPos41
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos41 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 41 is read and written through cAinValueTopPos41 alone.
    ''' </summary>
    Public Property AinValueTopPos41() As Object
        Get
            AinValueTopPos41 = cAinValueTopPos41
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos41 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 41 accepts values of any type; conversion happens at the caller or the field.
    ''' </summary>
    Public Property AinValueFontSize41() As Object
        Get
            AinValueFontSize41 = cAinValueFontSize41
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize41 = Value
        End Set
    End Property
    ''' <summary>
    ''' Left position 42 of AinValue is distinct from AInTopPos42 and AInFontSize42, which use other
    ''' fields.
    ''' </summary>
    Public Property AinValueLeftPos42() As Object
        Get
            AinValueLeftPos42 = cAinValueLeftPos42
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos42 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 42 passes through unchanged in both directions.
    ''' </summary>
    Public Property AinValueTopPos42() As Object
        Get
            AinValueTopPos42 = cAinValueTopPos42
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos42 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 42; a value of 10.5 passed to CInt by a caller becomes 10, since halves round to
    ''' even.
    ''' </summary>
    Public Property AinValueFontSize42() As Object
        Get
            AinValueFontSize42 = cAinValueFontSize42
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize42 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 43 is stored independently of left positions 42 and 44.
    ''' </summary>
    Public Property AinValueLeftPos43() As Object
        Get
            AinValueLeftPos43 = cAinValueLeftPos43
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos43 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 43 has no validation, so overlapping positions are accepted.
    ''' </summary>
    Public Property AinValueTopPos43() As Object
        Get
            AinValueTopPos43 = cAinValueTopPos43
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos43 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 43, read and written through cAinValueFontSize43 only.
    ''' </summary>
    Public Property AinValueFontSize43() As Object
        Get
            AinValueFontSize43 = cAinValueFontSize43
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize43 = Value
        End Set
    End Property

    ''' <summary>
    ''' Index 44 ends row 4 of the AinValue family; left position 44 is a direct field pass-through.
    ''' </summary>
    Public Property AinValueLeftPos44() As Object
        Get
            AinValueLeftPos44 = cAinValueLeftPos44
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos44 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 44 is returned as stored, including Nothing if it was never set.
    ''' </summary>
    Public Property AinValueTopPos44() As Object
        Get
            AinValueTopPos44 = cAinValueTopPos44
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos44 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 44 raises no event when changed, so consumers must read it again to see a new
    ''' value.
    ''' </summary>
    Public Property AinValueFontSize44() As Object
        Get
            AinValueFontSize44 = cAinValueFontSize44
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize44 = Value
        End Set
    End Property

    ''' <summary>
    ''' Row 5 of the AinValue family starts at index 51.
    ''' </summary>
    Public Property AinValueLeftPos51() As Object
        Get
            AinValueLeftPos51 = cAinValueLeftPos51
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos51 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 51 lives in cAinValueTopPos51 and shares no state with AInTopPos51.
    ''' </summary>
    Public Property AinValueTopPos51() As Object
        Get
            AinValueTopPos51 = cAinValueTopPos51
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos51 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 51 accepts any Object; no range is enforced.
    ''' </summary>
    Public Property AinValueFontSize51() As Object
        Get
            AinValueFontSize51 = cAinValueFontSize51
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize51 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 52 is not derived from left position 51; each must be assigned.
    ''' </summary>
    Public Property AinValueLeftPos52() As Object
        Get
            AinValueLeftPos52 = cAinValueLeftPos52
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos52 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 52, a one-field pass-through like its neighbours.
    ''' </summary>
    Public Property AinValueTopPos52() As Object
        Get
            AinValueTopPos52 = cAinValueTopPos52
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos52 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 52 is returned as stored, without conversion.
    ''' </summary>
    Public Property AinValueFontSize52() As Object
        Get
            AinValueFontSize52 = cAinValueFontSize52
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize52 = Value
        End Set
    End Property
    ''' <summary>
    ''' Left position 53; a stored String such as "30" plus 5 gives 35 at a late-bound caller.
    ''' </summary>
    Public Property AinValueLeftPos53() As Object
        Get
            AinValueLeftPos53 = cAinValueLeftPos53
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos53 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 53 reads and writes only cAinValueTopPos53.
    ''' </summary>
    Public Property AinValueTopPos53() As Object
        Get
            AinValueTopPos53 = cAinValueTopPos53
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos53 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 53 has no lower bound, so 0 or a negative value is kept.
    ''' </summary>
    Public Property AinValueFontSize53() As Object
        Get
            AinValueFontSize53 = cAinValueFontSize53
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize53 = Value
        End Set
    End Property
    ''' <summary>
    ''' Index 54 ends row 5; left position 54 is stored in its own field.
    ''' </summary>
    Public Property AinValueLeftPos54() As Object
        Get
            AinValueLeftPos54 = cAinValueLeftPos54
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos54 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 54 is independent of every other top position.
    ''' </summary>
    Public Property AinValueTopPos54() As Object
        Get
            AinValueTopPos54 = cAinValueTopPos54
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos54 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 54, set and read with no side effects.
    ''' </summary>
    Public Property AinValueFontSize54() As Object
        Get
            AinValueFontSize54 = cAinValueFontSize54
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize54 = Value
        End Set
    End Property

    ''' <summary>
    ''' Row 6, the last row of the AinValue family, starts at index 61.
    ''' </summary>
    Public Property AinValueLeftPos61() As Object
        Get
            AinValueLeftPos61 = cAinValueLeftPos61
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos61 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 61 reads and writes cAinValueTopPos61 only.
    ''' </summary>
    Public Property AinValueTopPos61() As Object
        Get
            AinValueTopPos61 = cAinValueTopPos61
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos61 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 61; a stored Boolean True converts to -1 in late-bound numeric use.
    ''' </summary>
    Public Property AinValueFontSize61() As Object
        Get
            AinValueFontSize61 = cAinValueFontSize61
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize61 = Value
        End Set
    End Property
    ''' <summary>
    ''' Left position 62 is independent of left position 61 and of AInLeftPos62.
    ''' </summary>
    Public Property AinValueLeftPos62() As Object
        Get
            AinValueLeftPos62 = cAinValueLeftPos62
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos62 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 62, a direct pass-through with no checks.
    ''' </summary>
    Public Property AinValueTopPos62() As Object
        Get
            AinValueTopPos62 = cAinValueTopPos62
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos62 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 62 returns whatever was last stored.
    ''' </summary>
    Public Property AinValueFontSize62() As Object
        Get
            AinValueFontSize62 = cAinValueFontSize62
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize62 = Value
        End Set
    End Property
    ''' <summary>
    ''' Left position 63 has no bounds check against the other positions.
    ''' </summary>
    Public Property AinValueLeftPos63() As Object
        Get
            AinValueLeftPos63 = cAinValueLeftPos63
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos63 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 63 reads and writes cAinValueTopPos63 only.
    ''' </summary>
    Public Property AinValueTopPos63() As Object
        Get
            AinValueTopPos63 = cAinValueTopPos63
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos63 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 63 is stored and returned unchanged.
    ''' </summary>
    Public Property AinValueFontSize63() As Object
        Get
            AinValueFontSize63 = cAinValueFontSize63
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize63 = Value
        End Set
    End Property
    ''' <summary>
    ''' Index 64 is the last AinValue index; left position 64 is a direct field pass-through.
    ''' </summary>
    Public Property AinValueLeftPos64() As Object
        Get
            AinValueLeftPos64 = cAinValueLeftPos64
        End Get
        Set(ByVal Value As Object)
            cAinValueLeftPos64 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 64 is independent of every other property in this group.
    ''' </summary>
    Public Property AinValueTopPos64() As Object
        Get
            AinValueTopPos64 = cAinValueTopPos64
        End Get
        Set(ByVal Value As Object)
            cAinValueTopPos64 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 64 closes the AinValue family; like the others it can be set and read in any
    ''' order.
    ''' </summary>
    Public Property AinValueFontSize64() As Object
        Get
            AinValueFontSize64 = cAinValueFontSize64
        End Get
        Set(ByVal Value As Object)
            cAinValueFontSize64 = Value
        End Set
    End Property

    ''' <summary>
    ''' The AinUnit family begins here with index 11; it has full left, top and font size triples
    ''' for rows 1 to 3, indices 11 to 34, with fields separate from the AIn and AinValue families.
    ''' </summary>
    Public Property AinUnitLeftPos11() As Object
        Get
            AinUnitLeftPos11 = cAinUnitLeftPos11
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos11 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 11 of the AinUnit family is not offset from AinValueTopPos11; any relation
    ''' between the two is up to the callers that set them.
    ''' </summary>
    Public Property AinUnitTopPos11() As Object
        Get
            AinUnitTopPos11 = cAinUnitTopPos11
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos11 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 11 for AinUnit is held apart from the AinValue size with the same index, so the
    ''' two can differ.
    ''' </summary>
    Public Property AinUnitFontSize11() As Object
        Get
            AinUnitFontSize11 = cAinUnitFontSize11
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize11 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 12 for AinUnit, a one-field pass-through.
    ''' </summary>
    Public Property AinUnitLeftPos12() As Object
        Get
            AinUnitLeftPos12 = cAinUnitLeftPos12
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos12 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 12 is returned exactly as stored.
    ''' </summary>
    Public Property AinUnitTopPos12() As Object
        Get
            AinUnitTopPos12 = cAinUnitTopPos12
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos12 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 12 accepts any Object, so a non-numeric value fails only where it is converted.
    ''' </summary>
    Public Property AinUnitFontSize12() As Object
        Get
            AinUnitFontSize12 = cAinUnitFontSize12
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize12 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 13 is independent of left positions 12 and 14.
    ''' </summary>
    Public Property AinUnitLeftPos13() As Object
        Get
            AinUnitLeftPos13 = cAinUnitLeftPos13
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos13 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 13 reads and writes cAinUnitTopPos13 only.
    ''' </summary>
    Public Property AinUnitTopPos13() As Object
        Get
            AinUnitTopPos13 = cAinUnitTopPos13
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos13 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 13; Nothing reads as 0 in late-bound arithmetic.
    ''' </summary>
    Public Property AinUnitFontSize13() As Object
        Get
            AinUnitFontSize13 = cAinUnitFontSize13
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize13 = Value
        End Set
    End Property

    ''' <summary>
    ''' Index 14 ends row 1 of the AinUnit family.
    ''' </summary>
    Public Property AinUnitLeftPos14() As Object
        Get
            AinUnitLeftPos14 = cAinUnitLeftPos14
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos14 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 14 has no default in its getter.
    ''' </summary>
    Public Property AinUnitTopPos14() As Object
        Get
            AinUnitTopPos14 = cAinUnitTopPos14
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos14 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 14 is stored without any range check.
    ''' </summary>
    Public Property AinUnitFontSize14() As Object
        Get
            AinUnitFontSize14 = cAinUnitFontSize14
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize14 = Value
        End Set
    End Property

    ''' <summary>
    ''' Row 2 of the AinUnit family starts at index 21.
    ''' </summary>
    Public Property AinUnitLeftPos21() As Object
        Get
            AinUnitLeftPos21 = cAinUnitLeftPos21
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos21 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 21 is a direct pass-through to cAinUnitTopPos21.
    ''' </summary>
    Public Property AinUnitTopPos21() As Object
        Get
            AinUnitTopPos21 = cAinUnitTopPos21
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos21 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 21; CInt on a stored 11.5 gives 12, since halves round to even.
    ''' </summary>
    Public Property AinUnitFontSize21() As Object
        Get
            AinUnitFontSize21 = cAinUnitFontSize21
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize21 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 22 is not computed from left position 21.
    ''' </summary>
    Public Property AinUnitLeftPos22() As Object
        Get
            AinUnitLeftPos22 = cAinUnitLeftPos22
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos22 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 22 is read and written with no side effects.
    ''' </summary>
    Public Property AinUnitTopPos22() As Object
        Get
            AinUnitTopPos22 = cAinUnitTopPos22
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos22 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 22 returns whatever was last assigned.
    ''' </summary>
    Public Property AinUnitFontSize22() As Object
        Get
            AinUnitFontSize22 = cAinUnitFontSize22
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize22 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 23 accepts negative or zero values unchanged.
    ''' </summary>
    Public Property AinUnitLeftPos23() As Object
        Get
            AinUnitLeftPos23 = cAinUnitLeftPos23
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos23 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 23 reads and writes cAinUnitTopPos23 only.
    ''' </summary>
    Public Property AinUnitTopPos23() As Object
        Get
            AinUnitTopPos23 = cAinUnitTopPos23
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos23 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 23 raises no change notification.
    ''' </summary>
    Public Property AinUnitFontSize23() As Object
        Get
            AinUnitFontSize23 = cAinUnitFontSize23
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize23 = Value
        End Set
    End Property

    ''' <summary>
    ''' Index 24 ends row 2 of the AinUnit family.
    ''' </summary>
    Public Property AinUnitLeftPos24() As Object
        Get
            AinUnitLeftPos24 = cAinUnitLeftPos24
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 24 is independent of every other top position.
    ''' </summary>
    Public Property AinUnitTopPos24() As Object
        Get
            AinUnitTopPos24 = cAinUnitTopPos24
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos24 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 24 is stored exactly as given.
    ''' </summary>
    Public Property AinUnitFontSize24() As Object
        Get
            AinUnitFontSize24 = cAinUnitFontSize24
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize24 = Value
        End Set
    End Property

    ''' <summary>
    ''' Row 3 of the AinUnit family starts at index 31.
    ''' </summary>
    Public Property AinUnitLeftPos31() As Object
        Get
            AinUnitLeftPos31 = cAinUnitLeftPos31
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos31 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 31, a one-field pass-through.
    ''' </summary>
    Public Property AinUnitTopPos31() As Object
        Get
            AinUnitTopPos31 = cAinUnitTopPos31
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos31 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 31 accepts any numeric type; conversion happens at the caller or the field.
    ''' </summary>
    Public Property AinUnitFontSize31() As Object
        Get
            AinUnitFontSize31 = cAinUnitFontSize31
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize31 = Value
        End Set
    End Property
    ''' <summary>
    ''' Left position 32 is held apart from AinValueLeftPos32.
    ''' </summary>
    Public Property AinUnitLeftPos32() As Object
        Get
            AinUnitLeftPos32 = cAinUnitLeftPos32
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos32 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 32 is returned as stored.
    ''' </summary>
    Public Property AinUnitTopPos32() As Object
        Get
            AinUnitTopPos32 = cAinUnitTopPos32
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos32 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 32 has no bounds.
    ''' </summary>
    Public Property AinUnitFontSize32() As Object
        Get
            AinUnitFontSize32 = cAinUnitFontSize32
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize32 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 33 reads and writes cAinUnitLeftPos33 only.
    ''' </summary>
    Public Property AinUnitLeftPos33() As Object
        Get
            AinUnitLeftPos33 = cAinUnitLeftPos33
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos33 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 33 is independent of left position 33.
    ''' </summary>
    Public Property AinUnitTopPos33() As Object
        Get
            AinUnitTopPos33 = cAinUnitTopPos33
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos33 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 33 returns whatever was last stored.
    ''' </summary>
    Public Property AinUnitFontSize33() As Object
        Get
            AinUnitFontSize33 = cAinUnitFontSize33
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize33 = Value
        End Set
    End Property

    ''' <summary>
    ''' Index 34 ends row 3 of the AinUnit family.
    ''' </summary>
    Public Property AinUnitLeftPos34() As Object
        Get
            AinUnitLeftPos34 = cAinUnitLeftPos34
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos34 = Value
        End Set
    End Property
    ''' <summary>
    ''' Top position 34, set and read in any order relative to the rest.
    ''' </summary>
    Public Property AinUnitTopPos34() As Object
        Get
            AinUnitTopPos34 = cAinUnitTopPos34
        End Get
        Set(ByVal Value As Object)
            cAinUnitTopPos34 = Value
        End Set
    End Property
    ''' <summary>
    ''' Font size 34 is stored without validation.
    ''' </summary>
    Public Property AinUnitFontSize34() As Object
        Get
            AinUnitFontSize34 = cAinUnitFontSize34
        End Get
        Set(ByVal Value As Object)
            cAinUnitFontSize34 = Value
        End Set
    End Property

    ''' <summary>
    ''' Left position 41 is the only AinUnit property for row 4 in this group; like the rest, its
    ''' getter and setter must name the same field, cAinUnitLeftPos41.
    ''' </summary>
    Public Property AinUnitLeftPos41() As Object
        Get
            AinUnitLeftPos41 = cAinUnitLeftPos41
        End Get
        Set(ByVal Value As Object)
            cAinUnitLeftPos41 = Value
        End Set
    End Property

#End Region

End Class
