' Holds a fixed set of report settings as plain instance state: each private field has one
' matching read-write property that only returns or overwrites that field. Data goes in through a
' setter and comes back out through the getter. No method computes, validates, formats or persists
' anything, so the class needs no order of calls. A property read before any write gives the
' field's default: Nothing for the String fields and False for the three Boolean ones. The
' properties have no As clause, so they are typed Object, and every write goes through VB's
' implicit conversion to the field's declared type.
Imports System.Data.SqlClient


''' <summary>
''' None of the fields is Shared, so each instance owns its own copy of every value, and two
''' ReportMgr objects never see each other's settings. Copying settings from one instance to another
''' means assigning each property in turn. There is no constructor, so a new instance starts with
''' every String field Nothing and every Boolean field False.
''' </summary>
Public Class ReportMgr
    ''' <summary>
    ''' Seventeen String fields numbered 1 through 17 with no gaps, and the number is the only thing
    ''' that tells them apart. Each one is read and written only through the GILbl property with the
    ''' same number. They start as Nothing, not an empty string. VB operators treat Nothing as empty
    ''' (Nothing &amp; "x" gives "x", Len gives 0), but calling a String instance member such as
    ''' .Length on an unset value throws NullReferenceException.
    ''' </summary>
    Private cGILbl1 As String
    Private cGILbl2 As String
    Private cGILbl3 As String
    Private cGILbl4 As String
    Private cGILbl5 As String
    Private cGILbl6 As String
    Private cGILbl7 As String
    Private cGILbl8 As String
    Private cGILbl9 As String
    Private cGILbl10 As String
    Private cGILbl11 As String
    Private cGILbl12 As String
    Private cGILbl13 As String
    Private cGILbl14 As String
    Private cGILbl15 As String
    Private cGILbl16 As String
    Private cGILbl17 As String

    ''' <summary>
    ''' A second set of seventeen String fields, numbered 1 to 17 in step with the GI set above. The
    ''' two sets hold separate values, so setting GILbl4 leaves GIBLbl4 untouched, and the reverse
    ''' holds too.
    ''' </summary>
    Private cGIBLbl1 As String
    Private cGIBLbl2 As String
    Private cGIBLbl3 As String
    Private cGIBLbl4 As String
    Private cGIBLbl5 As String
    Private cGIBLbl6 As String
    Private cGIBLbl7 As String
    Private cGIBLbl8 As String
    Private cGIBLbl9 As String
    Private cGIBLbl10 As String
    Private cGIBLbl11 As String
    Private cGIBLbl12 As String
    Private cGIBLbl13 As String
    Private cGIBLbl14 As String
    Private cGIBLbl15 As String
    Private cGIBLbl16 As String
    Private cGIBLbl17 As String

    ''' <summary>
    ''' Twelve String fields numbered 1 to 12. The P2, P3 and P4 groups below have the same size and
    ''' numbering, so position n in one group has a counterpart at position n in each of the others.
    ''' </summary>
    Private cP1Lbl1 As String
    Private cP1Lbl2 As String
    Private cP1Lbl3 As String
    Private cP1Lbl4 As String
    Private cP1Lbl5 As String
    Private cP1Lbl6 As String
    Private cP1Lbl7 As String
    Private cP1Lbl8 As String
    Private cP1Lbl9 As String
    Private cP1Lbl10 As String
    Private cP1Lbl11 As String
    Private cP1Lbl12 As String

    ''' <summary>
    ''' A twelve-field companion to the P1 set, numbered the same way. As with the GI and GIB pair,
    ''' each field here is independent of the P1 field with the same number.
    ''' </summary>
    Private cP1BLbl1 As String
    Private cP1BLbl2 As String
    Private cP1BLbl3 As String
    Private cP1BLbl4 As String
    Private cP1BLbl5 As String
    Private cP1BLbl6 As String
    Private cP1BLbl7 As String
    Private cP1BLbl8 As String
    Private cP1BLbl9 As String
    Private cP1BLbl10 As String
    Private cP1BLbl11 As String
    Private cP1BLbl12 As String


    ''' <summary>
    ''' Same twelve-slot shape as the P1 group. Nothing links these values to the P1 ones, so a
    ''' caller filling several groups must assign each group's properties separately.
    ''' </summary>
    Private cP2Lbl1 As String
    Private cP2Lbl2 As String
    Private cP2Lbl3 As String
    Private cP2Lbl4 As String
    Private cP2Lbl5 As String
    Private cP2Lbl6 As String
    Private cP2Lbl7 As String
    Private cP2Lbl8 As String
    Private cP2Lbl9 As String
    Private cP2Lbl10 As String
    Private cP2Lbl11 As String
    Private cP2Lbl12 As String

    ''' <summary>
    ''' A companion twelve-field set for P2, laid out like the P1B set.
    ''' </summary>
    Private cP2BLbl1 As String
    Private cP2BLbl2 As String
    Private cP2BLbl3 As String
    Private cP2BLbl4 As String
    Private cP2BLbl5 As String
    Private cP2BLbl6 As String
    Private cP2BLbl7 As String
    Private cP2BLbl8 As String
    Private cP2BLbl9 As String
    Private cP2BLbl10 As String
    Private cP2BLbl11 As String
    Private cP2BLbl12 As String


    ''' <summary>
    ''' Twelve String fields that match the other numbered groups in size and numbering.
    ''' </summary>
    Private cP3Lbl1 As String
    Private cP3Lbl2 As String
    Private cP3Lbl3 As String
    Private cP3Lbl4 As String
    Private cP3Lbl5 As String
    Private cP3Lbl6 As String
    Private cP3Lbl7 As String
    Private cP3Lbl8 As String
    Private cP3Lbl9 As String
    Private cP3Lbl10 As String
    Private cP3Lbl11 As String
    Private cP3Lbl12 As String

    ''' <summary>
    ''' The companion set for P3, twelve fields numbered 1 to 12 like each of the other B sets.
    ''' </summary>
    Private cP3BLbl1 As String
    Private cP3BLbl2 As String
    Private cP3BLbl3 As String
    Private cP3BLbl4 As String
    Private cP3BLbl5 As String
    Private cP3BLbl6 As String
    Private cP3BLbl7 As String
    Private cP3BLbl8 As String
    Private cP3BLbl9 As String
    Private cP3BLbl10 As String
    Private cP3BLbl11 As String
    Private cP3BLbl12 As String


    ''' <summary>
    ''' The last of the four twelve-field groups. Nothing in the class loops over or counts the
    ''' groups, so adding another group means adding new fields and properties by hand.
    ''' </summary>
    Private cP4Lbl1 As String
    Private cP4Lbl2 As String
    Private cP4Lbl3 As String
    Private cP4Lbl4 As String
    Private cP4Lbl5 As String
    Private cP4Lbl6 As String
    Private cP4Lbl7 As String
    Private cP4Lbl8 As String
    Private cP4Lbl9 As String
    Private cP4Lbl10 As String
    Private cP4Lbl11 As String
    Private cP4Lbl12 As String

    ''' <summary>
    ''' The companion set for P4, which completes four paired groups of twelve.
    ''' </summary>
    Private cP4BLbl1 As String
    Private cP4BLbl2 As String
    Private cP4BLbl3 As String
    Private cP4BLbl4 As String
    Private cP4BLbl5 As String
    Private cP4BLbl6 As String
    Private cP4BLbl7 As String
    Private cP4BLbl8 As String
    Private cP4BLbl9 As String
    Private cP4BLbl10 As String
    Private cP4BLbl11 As String
    Private cP4BLbl12 As String


    ''' <summary>
    ''' Five String fields numbered 1 to 5, the smallest numbered set. Like the others, they are
    ''' reached only through their TitleLbl properties.
    ''' </summary>
    Private cTitleLbl1 As String
    Private cTitleLbl2 As String
    Private cTitleLbl3 As String
    Private cTitleLbl4 As String
    Private cTitleLbl5 As String

    ''' <summary>
    ''' The first of three Boolean fields in the class. As a value type it can never hold Nothing,
    ''' so an unset instance reports False rather than an absent value.
    ''' </summary>
    Private cTolCkBx As Boolean
    ''' <summary>
    ''' The second Boolean field, independent of cTolCkBx, so the two can be set in any combination.
    ''' </summary>
    Private cSummaryDataCkBx As Boolean

    ''' <summary>
    ''' Folder text kept exactly as assigned: no trimming, no existence check and no added trailing
    ''' separator. A later reader receives the same string the caller set.
    ''' </summary>
    Private cPDFReportFolder As String

    ''' <summary>
    ''' The third Boolean field, False until set through ReportCkBx.
    ''' </summary>
    Private cReportCkBx As Boolean
    ''' <summary>
    ''' A name string stored as given. Nothing here checks it for characters that file names reject,
    ''' and nothing combines it with cPDFReportFolder.
    ''' </summary>
    Private cReportName As String


    ''' <summary>
    ''' Every property in the class has this shape: the getter returns the backing field and the
    ''' setter overwrites it, with no validation, events or side effects. Without an As clause the
    ''' property type is Object, so the getter hands back the String typed as Object. Strictly typed
    ''' callers must cast it back, for example CStr(rm.GILbl1).
    ''' </summary>
    Property GILbl1
        Get
            Return Me.cGILbl1
        End Get
        Set(Value)
            ' A non-string assigned here is converted to String on the way in. For example,
            ' setting GILbl1 to the integer 42 stores "42", and a read returns the string "42",
            ' not a number, so a round trip loses the original type. Boolean True likewise becomes
            ' "True".
            Me.cGILbl1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Same pass-through as GILbl1, bound to the second field. The remaining GILbl properties up to
    ''' 17 repeat the pattern, each with its own numbered field.
    ''' </summary>
    Property GILbl2
        Get
            Return Me.cGILbl2
        End Get
        Set(Value)
            Me.cGILbl2 = Value
        End Set
    End Property
    Property GILbl3
        Get
            Return Me.cGILbl3
        End Get
        Set(Value)
            Me.cGILbl3 = Value
        End Set
    End Property
    Property GILbl4
        Get
            Return Me.cGILbl4
        End Get
        Set(Value)
            Me.cGILbl4 = Value
        End Set
    End Property
    Property GILbl5
        Get
            Return Me.cGILbl5
        End Get
        Set(Value)
            Me.cGILbl5 = Value
        End Set
    End Property
    Property GILbl6
        Get
            Return Me.cGILbl6
        End Get
        Set(Value)
            Me.cGILbl6 = Value
        End Set
    End Property
    Property GILbl7
        Get
            Return Me.cGILbl7
        End Get
        Set(Value)
            Me.cGILbl7 = Value
        End Set
    End Property
    Property GILbl8
        Get
            Return Me.cGILbl8
        End Get
        Set(Value)
            Me.cGILbl8 = Value
        End Set
    End Property
    Property GILbl9
        Get
            Return Me.cGILbl9
        End Get
        Set(Value)
            Me.cGILbl9 = Value
        End Set
    End Property
    Property GILbl10
        Get
            Return Me.cGILbl10
        End Get
        Set(Value)
            Me.cGILbl10 = Value
        End Set
    End Property

    Property GILbl11
        Get
            Return Me.cGILbl11
        End Get
        Set(Value)
            Me.cGILbl11 = Value
        End Set
    End Property
    Property GILbl12
        Get
            Return Me.cGILbl12
        End Get
        Set(Value)
            Me.cGILbl12 = Value
        End Set
    End Property
    Property GILbl13
        Get
            Return Me.cGILbl13
        End Get
        Set(Value)
            Me.cGILbl13 = Value
        End Set
    End Property
    Property GILbl14
        Get
            Return Me.cGILbl14
        End Get
        Set(Value)
            Me.cGILbl14 = Value
        End Set
    End Property
    Property GILbl15
        Get
            Return Me.cGILbl15
        End Get
        Set(Value)
            Me.cGILbl15 = Value
        End Set
    End Property
    Property GILbl16
        Get
            Return Me.cGILbl16
        End Get
        Set(Value)
            Me.cGILbl16 = Value
        End Set
    End Property
    Property GILbl17
        Get
            Return Me.cGILbl17
        End Get
        Set(Value)
            Me.cGILbl17 = Value
        End Set
    End Property
    ''' <summary>
    ''' The GIBLbl properties match the GILbl ones one for one. Each reads and writes only the GIB
    ''' field with the same number, so GIBLbl1 and GILbl1 never share storage.
    ''' </summary>
    Property GIBLbl1
        Get
            Return Me.cGIBLbl1
        End Get
        Set(Value)
            ' Setting Nothing here stores Nothing rather than an empty string, and a later read
            ' returns Nothing. Nothing in the class normalizes the two, so "never set" and "set to
            ' empty" stay distinguishable.
            Me.cGIBLbl1 = Value
        End Set
    End Property
    Property GIBLbl2
        Get
            Return Me.cGIBLbl2
        End Get
        Set(Value)
            Me.cGIBLbl2 = Value
        End Set
    End Property
    Property GIBLbl3
        Get
            Return Me.cGIBLbl3
        End Get
        Set(Value)
            Me.cGIBLbl3 = Value
        End Set
    End Property
    Property GIBLbl4
        Get
            Return Me.cGIBLbl4
        End Get
        Set(Value)
            Me.cGIBLbl4 = Value
        End Set
    End Property
    Property GIBLbl5
        Get
            Return Me.cGIBLbl5
        End Get
        Set(Value)
            Me.cGIBLbl5 = Value
        End Set
    End Property
    Property GIBLbl6
        Get
            Return Me.cGIBLbl6
        End Get
        Set(Value)
            Me.cGIBLbl6 = Value
        End Set
    End Property
    Property GIBLbl7
        Get
            Return Me.cGIBLbl7
        End Get
        Set(Value)
            Me.cGIBLbl7 = Value
        End Set
    End Property
    Property GIBLbl8
        Get
            Return Me.cGIBLbl8
        End Get
        Set(Value)
            Me.cGIBLbl8 = Value
        End Set
    End Property
    Property GIBLbl9
        Get
            Return Me.cGIBLbl9
        End Get
        Set(Value)
            Me.cGIBLbl9 = Value
        End Set
    End Property
    Property GIBLbl10
        Get
            Return Me.cGIBLbl10
        End Get
        Set(Value)
            Me.cGIBLbl10 = Value
        End Set
    End Property

    Property GIBLbl11
        Get
            Return Me.cGIBLbl11
        End Get
        Set(Value)
            Me.cGIBLbl11 = Value
        End Set
    End Property
    Property GIBLbl12
        Get
            Return Me.cGIBLbl12
        End Get
        Set(Value)
            Me.cGIBLbl12 = Value
        End Set
    End Property
    Property GIBLbl13
        Get
            Return Me.cGIBLbl13
        End Get
        Set(Value)
            Me.cGIBLbl13 = Value
        End Set
    End Property
    Property GIBLbl14
        Get
            Return Me.cGIBLbl14
        End Get
        Set(Value)
            Me.cGIBLbl14 = Value
        End Set
    End Property
    Property GIBLbl15
        Get
            Return Me.cGIBLbl15
        End Get
        Set(Value)
            Me.cGIBLbl15 = Value
        End Set
    End Property
    Property GIBLbl16
        Get
            Return Me.cGIBLbl16
        End Get
        Set(Value)
            Me.cGIBLbl16 = Value
        End Set
    End Property
    Property GIBLbl17
        Get
            Return Me.cGIBLbl17
        End Get
        Set(Value)
            Me.cGIBLbl17 = Value
        End Set
    End Property

    ''' <summary>
    ''' First of the twelve P1Lbl properties, each bound to the cP1Lbl field with the same number.
    ''' They are separate properties rather than one indexed property, so code that fills all twelve
    ''' must name each in turn.
    ''' </summary>
    Property P1Lbl1
        Get
            Return Me.cP1Lbl1
        End Get
        Set(Value)
            Me.cP1Lbl1 = Value
        End Set
    End Property
    Property P1Lbl2
        Get
            Return Me.cP1Lbl2
        End Get
        Set(Value)
            Me.cP1Lbl2 = Value
        End Set
    End Property
    Property P1Lbl3
        Get
            Return Me.cP1Lbl3
        End Get
        Set(Value)
            Me.cP1Lbl3 = Value
        End Set
    End Property
    Property P1Lbl4
        Get
            Return Me.cP1Lbl4
        End Get
        Set(Value)
            Me.cP1Lbl4 = Value
        End Set
    End Property
    Property P1Lbl5
        Get
            Return Me.cP1Lbl5
        End Get
        Set(Value)
            Me.cP1Lbl5 = Value
        End Set
    End Property
    Property P1Lbl6
        Get
            Return Me.cP1Lbl6
        End Get
        Set(Value)
            Me.cP1Lbl6 = Value
        End Set
    End Property
    Property P1Lbl7
        Get
            Return Me.cP1Lbl7
        End Get
        Set(Value)
            Me.cP1Lbl7 = Value
        End Set
    End Property
    Property P1Lbl8
        Get
            Return Me.cP1Lbl8
        End Get
        Set(Value)
            Me.cP1Lbl8 = Value
        End Set
    End Property
    Property P1Lbl9
        Get
            Return Me.cP1Lbl9
        End Get
        Set(Value)
            Me.cP1Lbl9 = Value
        End Set
    End Property
    Property P1Lbl10
        Get
            Return Me.cP1Lbl10
        End Get
        Set(Value)
            Me.cP1Lbl10 = Value
        End Set
    End Property
    Property P1Lbl11
        Get
            Return Me.cP1Lbl11
        End Get
        Set(Value)
            Me.cP1Lbl11 = Value
        End Set
    End Property
    Property P1Lbl12
        Get
            Return Me.cP1Lbl12
        End Get
        Set(Value)
            Me.cP1Lbl12 = Value
        End Set
    End Property

    ''' <summary>
    ''' The P1BLbl properties pair with the cP1BLbl fields by number, 1 through 12. A write to one
    ''' changes no other field.
    ''' </summary>
    Property P1BLbl1
        Get
            Return Me.cP1BLbl1
        End Get
        Set(Value)
            Me.cP1BLbl1 = Value
        End Set
    End Property
    Property P1BLbl2
        Get
            Return Me.cP1BLbl2
        End Get
        Set(Value)
            Me.cP1BLbl2 = Value
        End Set
    End Property
    Property P1BLbl3
        Get
            Return Me.cP1BLbl3
        End Get
        Set(Value)
            Me.cP1BLbl3 = Value
        End Set
    End Property
    Property P1BLbl4
        Get
            Return Me.cP1BLbl4
        End Get
        Set(Value)
            Me.cP1BLbl4 = Value
        End Set
    End Property
    Property P1BLbl5
        Get
            Return Me.cP1BLbl5
        End Get
        Set(Value)
            Me.cP1BLbl5 = Value
        End Set
    End Property
    Property P1BLbl6
        Get
            Return Me.cP1BLbl6
        End Get
        Set(Value)
            Me.cP1BLbl6 = Value
        End Set
    End Property
    Property P1BLbl7
        Get
            Return Me.cP1BLbl7
        End Get
        Set(Value)
            Me.cP1BLbl7 = Value
        End Set
    End Property
    Property P1BLbl8
        Get
            Return Me.cP1BLbl8
        End Get
        Set(Value)
            Me.cP1BLbl8 = Value
        End Set
    End Property
    Property P1BLbl9
        Get
            Return Me.cP1BLbl9
        End Get
        Set(Value)
            Me.cP1BLbl9 = Value
        End Set
    End Property
    Property P1BLbl10
        Get
            Return Me.cP1BLbl10
        End Get
        Set(Value)
            Me.cP1BLbl10 = Value
        End Set
    End Property
    Property P1BLbl11
        Get
            Return Me.cP1BLbl11
        End Get
        Set(Value)
            Me.cP1BLbl11 = Value
        End Set
    End Property
    Property P1BLbl12
        Get
            Return Me.cP1BLbl12
        End Get
        Set(Value)
            Me.cP1BLbl12 = Value
        End Set
    End Property


    ''' <summary>
    ''' The P2Lbl properties follow the same twelve-slot pattern, so writing P2Lbl5 changes only
    ''' cP2Lbl5.
    ''' </summary>
    Property P2Lbl1
        Get
            Return Me.cP2Lbl1
        End Get
        Set(Value)
            Me.cP2Lbl1 = Value
        End Set
    End Property
    Property P2Lbl2
        Get
            Return Me.cP2Lbl2
        End Get
        Set(Value)
            Me.cP2Lbl2 = Value
        End Set
    End Property
    Property P2Lbl3
        Get
            Return Me.cP2Lbl3
        End Get
        Set(Value)
            Me.cP2Lbl3 = Value
        End Set
    End Property
    Property P2Lbl4
        Get
            Return Me.cP2Lbl4
        End Get
        Set(Value)
            Me.cP2Lbl4 = Value
        End Set
    End Property
    Property P2Lbl5
        Get
            Return Me.cP2Lbl5
        End Get
        Set(Value)
            Me.cP2Lbl5 = Value
        End Set
    End Property
    Property P2Lbl6
        Get
            Return Me.cP2Lbl6
        End Get
        Set(Value)
            Me.cP2Lbl6 = Value
        End Set
    End Property
    Property P2Lbl7
        Get
            Return Me.cP2Lbl7
        End Get
        Set(Value)
            Me.cP2Lbl7 = Value
        End Set
    End Property
    Property P2Lbl8
        Get
            Return Me.cP2Lbl8
        End Get
        Set(Value)
            Me.cP2Lbl8 = Value
        End Set
    End Property
    Property P2Lbl9
        Get
            Return Me.cP2Lbl9
        End Get
        Set(Value)
            Me.cP2Lbl9 = Value
        End Set
    End Property
    Property P2Lbl10
        Get
            Return Me.cP2Lbl10
        End Get
        Set(Value)
            Me.cP2Lbl10 = Value
        End Set
    End Property
    Property P2Lbl11
        Get
            Return Me.cP2Lbl11
        End Get
        Set(Value)
            Me.cP2Lbl11 = Value
        End Set
    End Property
    Property P2Lbl12
        Get
            Return Me.cP2Lbl12
        End Get
        Set(Value)
            Me.cP2Lbl12 = Value
        End Set
    End Property


    ''' <summary>
    ''' The P2BLbl properties for the P2 companion set behave like every other String-backed
    ''' property here: any value convertible to String is accepted and stored as text.
    ''' </summary>
    Property P2BLbl1
        Get
            Return Me.cP2BLbl1
        End Get
        Set(Value)
            Me.cP2BLbl1 = Value
        End Set
    End Property
    Property P2BLbl2
        Get
            Return Me.cP2BLbl2
        End Get
        Set(Value)
            Me.cP2BLbl2 = Value
        End Set
    End Property
    Property P2BLbl3
        Get
            Return Me.cP2BLbl3
        End Get
        Set(Value)
            Me.cP2BLbl3 = Value
        End Set
    End Property
    Property P2BLbl4
        Get
            Return Me.cP2BLbl4
        End Get
        Set(Value)
            Me.cP2BLbl4 = Value
        End Set
    End Property
    Property P2BLbl5
        Get
            Return Me.cP2BLbl5
        End Get
        Set(Value)
            Me.cP2BLbl5 = Value
        End Set
    End Property
    Property P2BLbl6
        Get
            Return Me.cP2BLbl6
        End Get
        Set(Value)
            Me.cP2BLbl6 = Value
        End Set
    End Property
    Property P2BLbl7
        Get
            Return Me.cP2BLbl7
        End Get
        Set(Value)
            Me.cP2BLbl7 = Value
        End Set
    End Property
    Property P2BLbl8
        Get
            Return Me.cP2BLbl8
        End Get
        Set(Value)
            Me.cP2BLbl8 = Value
        End Set
    End Property

    Property P2BLbl9
        Get
            Return Me.cP2BLbl9
        End Get
        Set(Value)
            Me.cP2BLbl9 = Value
        End Set
    End Property
    Property P2BLbl10
        Get
            Return Me.cP2BLbl10
        End Get
        Set(Value)
            Me.cP2BLbl10 = Value
        End Set
    End Property
    Property P2BLbl11
        Get
            Return Me.cP2BLbl11
        End Get
        Set(Value)
            Me.cP2BLbl11 = Value
        End Set
    End Property
    Property P2BLbl12
        Get
            Return Me.cP2BLbl12
        End Get
        Set(Value)
            Me.cP2BLbl12 = Value
        End Set
    End Property

    ''' <summary>
    ''' The P3Lbl properties run 1 through 12 over the cP3Lbl fields. The numbering continues
    ''' unbroken through the blank lines after P3Lbl6.
    ''' </summary>
    Property P3Lbl1
        Get
            Return Me.cP3Lbl1
        End Get
        Set(Value)
            Me.cP3Lbl1 = Value
        End Set
    End Property
    Property P3Lbl2
        Get
            Return Me.cP3Lbl2
        End Get
        Set(Value)
            Me.cP3Lbl2 = Value
        End Set
    End Property
    Property P3Lbl3
        Get
            Return Me.cP3Lbl3
        End Get
        Set(Value)
            Me.cP3Lbl3 = Value
        End Set
    End Property
    Property P3Lbl4
        Get
            Return Me.cP3Lbl4
        End Get
        Set(Value)
            Me.cP3Lbl4 = Value
        End Set
    End Property
    Property P3Lbl5
        Get
            Return Me.cP3Lbl5
        End Get
        Set(Value)
            Me.cP3Lbl5 = Value
        End Set
    End Property
    Property P3Lbl6
        Get
            Return Me.cP3Lbl6
        End Get
        Set(Value)
            Me.cP3Lbl6 = Value
        End Set
    End Property


    Property P3Lbl7
        Get
            Return Me.cP3Lbl7
        End Get
        Set(Value)
            Me.cP3Lbl7 = Value
        End Set
    End Property
    Property P3Lbl8
        Get
            Return Me.cP3Lbl8
        End Get
        Set(Value)
            Me.cP3Lbl8 = Value
        End Set
    End Property
    Property P3Lbl9
        Get
            Return Me.cP3Lbl9
        End Get
        Set(Value)
            Me.cP3Lbl9 = Value
        End Set
    End Property
    Property P3Lbl10
        Get
            Return Me.cP3Lbl10
        End Get
        Set(Value)
            Me.cP3Lbl10 = Value
        End Set
    End Property
    Property P3Lbl11
        Get
            Return Me.cP3Lbl11
        End Get
        Set(Value)
            Me.cP3Lbl11 = Value
        End Set
    End Property
    Property P3Lbl12
        Get
            Return Me.cP3Lbl12
        End Get
        Set(Value)
            Me.cP3Lbl12 = Value
        End Set
    End Property

    ''' <summary>
    ''' The P3BLbl properties for the P3 companion set, matched to their fields by number.
    ''' </summary>
    Property P3BLbl1
        Get
            Return Me.cP3BLbl1
        End Get
        Set(Value)
            Me.cP3BLbl1 = Value
        End Set
    End Property
    Property P3BLbl2
        Get
            Return Me.cP3BLbl2
        End Get
        Set(Value)
            Me.cP3BLbl2 = Value
        End Set
    End Property
    Property P3BLbl3
        Get
            Return Me.cP3BLbl3
        End Get
        Set(Value)
            Me.cP3BLbl3 = Value
        End Set
    End Property
    Property P3BLbl4
        Get
            Return Me.cP3BLbl4
        End Get
        Set(Value)
            Me.cP3BLbl4 = Value
        End Set
    End Property
    Property P3BLbl5
        Get
            Return Me.cP3BLbl5
        End Get
        Set(Value)
            Me.cP3BLbl5 = Value
        End Set
    End Property
    Property P3BLbl6
        Get
            Return Me.cP3BLbl6
        End Get
        Set(Value)
            Me.cP3BLbl6 = Value
        End Set
    End Property
    Property P3BLbl7
        Get
            Return Me.cP3BLbl7
        End Get
        Set(Value)
            Me.cP3BLbl7 = Value
        End Set
    End Property
    Property P3BLbl8
        Get
            Return Me.cP3BLbl8
        End Get
        Set(Value)
            Me.cP3BLbl8 = Value
        End Set
    End Property

    Property P3BLbl9
        Get
            Return Me.cP3BLbl9
        End Get
        Set(Value)
            Me.cP3BLbl9 = Value
        End Set
    End Property
    Property P3BLbl10
        Get
            Return Me.cP3BLbl10
        End Get
        Set(Value)
            Me.cP3BLbl10 = Value
        End Set
    End Property
    Property P3BLbl11
        Get
            Return Me.cP3BLbl11
        End Get
        Set(Value)
            Me.cP3BLbl11 = Value
        End Set
    End Property
    Property P3BLbl12
        Get
            Return Me.cP3BLbl12
        End Get
        Set(Value)
            Me.cP3BLbl12 = Value
        End Set
    End Property

    ''' <summary>
    ''' The P4Lbl properties are the last of the numbered group properties.
    ''' </summary>
    Property P4Lbl1
        Get
            ' Reading a P4 property that was never set returns Nothing. A caller that passes the
            ' result to a String instance method needs to allow for that.
            Return Me.cP4Lbl1
        End Get
        Set(Value)
            Me.cP4Lbl1 = Value
        End Set
    End Property
    Property P4Lbl2
        Get
            Return Me.cP4Lbl2
        End Get
        Set(Value)
            Me.cP4Lbl2 = Value
        End Set
    End Property
    Property P4Lbl3
        Get
            Return Me.cP4Lbl3
        End Get
        Set(Value)
            Me.cP4Lbl3 = Value
        End Set
    End Property
    Property P4Lbl4
        Get
            Return Me.cP4Lbl4
        End Get
        Set(Value)
            Me.cP4Lbl4 = Value
        End Set
    End Property
    Property P4Lbl5
        Get
            Return Me.cP4Lbl5
        End Get
        Set(Value)
            Me.cP4Lbl5 = Value
        End Set
    End Property
    Property P4Lbl6
        Get
            Return Me.cP4Lbl6
        End Get
        Set(Value)
            Me.cP4Lbl6 = Value
        End Set
    End Property
    Property P4Lbl7
        Get
            Return Me.cP4Lbl7
        End Get
        Set(Value)
            Me.cP4Lbl7 = Value
        End Set
    End Property
    Property P4Lbl8
        Get
            Return Me.cP4Lbl8
        End Get
        Set(Value)
            Me.cP4Lbl8 = Value
        End Set
    End Property
    Property P4Lbl9
        Get
            Return Me.cP4Lbl9
        End Get
        Set(Value)
            Me.cP4Lbl9 = Value
        End Set
    End Property
    Property P4Lbl10
        Get
            Return Me.cP4Lbl10
        End Get
        Set(Value)
            Me.cP4Lbl10 = Value
        End Set
    End Property
    Property P4Lbl11
        Get
            Return Me.cP4Lbl11
        End Get
        Set(Value)
            Me.cP4Lbl11 = Value
        End Set
    End Property
    Property P4Lbl12
        Get
            Return Me.cP4Lbl12
        End Get
        Set(Value)
            Me.cP4Lbl12 = Value
        End Set
    End Property
    ''' <summary>
    ''' The P4BLbl properties complete the four paired groups, each bound to the cP4BLbl field with
    ''' the same number.
    ''' </summary>
    Property P4BLbl1
        Get
            Return Me.cP4BLbl1
        End Get
        Set(Value)
            Me.cP4BLbl1 = Value
        End Set
    End Property
    Property P4BLbl2
        Get
            Return Me.cP4BLbl2
        End Get
        Set(Value)
            Me.cP4BLbl2 = Value
        End Set
    End Property
    Property P4BLbl3
        Get
            Return Me.cP4BLbl3
        End Get
        Set(Value)
            Me.cP4BLbl3 = Value
        End Set
    End Property
    Property P4BLbl4
        Get
            Return Me.cP4BLbl4
        End Get
        Set(Value)
            Me.cP4BLbl4 = Value
        End Set
    End Property
    Property P4BLbl5
        Get
            Return Me.cP4BLbl5
        End Get
        Set(Value)
            Me.cP4BLbl5 = Value
        End Set
    End Property
    Property P4BLbl6
        Get
            Return Me.cP4BLbl6
        End Get
        Set(Value)
            Me.cP4BLbl6 = Value
        End Set
    End Property
    Property P4BLbl7
        Get
            Return Me.cP4BLbl7
        End Get
        Set(Value)
            Me.cP4BLbl7 = Value
        End Set
    End Property
    Property P4BLbl8
        Get
            Return Me.cP4BLbl8
        End Get
        Set(Value)
            Me.cP4BLbl8 = Value
        End Set
    End Property

    Property P4BLbl9
        Get
            Return Me.cP4BLbl9
        End Get
        Set(Value)
            Me.cP4BLbl9 = Value
        End Set
    End Property
    Property P4BLbl10
        Get
            Return Me.cP4BLbl10
        End Get
        Set(Value)
            Me.cP4BLbl10 = Value
        End Set
    End Property
    Property P4BLbl11
        Get
            Return Me.cP4BLbl11
        End Get
        Set(Value)
            Me.cP4BLbl11 = Value
        End Set
    End Property
    Property P4BLbl12
        Get
            ' Each read returns the field's current value, with no caching, so a read straight
            ' after a write sees that write.
            Return Me.cP4BLbl12
        End Get
        Set(Value)
            Me.cP4BLbl12 = Value
        End Set
    End Property

    ''' <summary>
    ''' TitleLbl properties 1 through 5 over the cTitleLbl fields. Like the other String-backed
    ''' properties, they accept any value convertible to String.
    ''' </summary>
    Property TitleLbl1
        Get
            Return Me.cTitleLbl1
        End Get
        Set(Value)
            Me.cTitleLbl1 = Value
        End Set
    End Property
    Property TitleLbl2
        Get
            Return Me.cTitleLbl2
        End Get
        Set(Value)
            Me.cTitleLbl2 = Value
        End Set
    End Property
    Property TitleLbl3
        Get
            Return Me.cTitleLbl3
        End Get
        Set(Value)
            Me.cTitleLbl3 = Value
        End Set
    End Property
    Property TitleLbl4
        Get
            Return Me.cTitleLbl4
        End Get
        Set(Value)
            Me.cTitleLbl4 = Value
        End Set
    End Property
    Property TitleLbl5
        Get
            Return Me.cTitleLbl5
        End Get
        Set(Value)
            Me.cTitleLbl5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the properties above, this one fronts a Boolean field, so a write must be convertible
    ''' to Boolean. True, False, a number (zero becomes False, any other number True) or a string
    ''' such as "True" or "false" all work. A string like "yes" raises InvalidCastException, and the
    ''' field keeps its old value.
    ''' </summary>
    Property TolCkBx
        Get
            ' The getter returns the Boolean boxed as Object, so a late-bound test such as If
            ' rm.TolCkBx Then works without a cast.
            Return Me.cTolCkBx
        End Get
        Set(Value)
            ' Assigning Nothing here stores False, because Nothing converts to a value type's
            ' default. A caller therefore cannot use Nothing to mean "not chosen" for this flag.
            Me.cTolCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' A Boolean-backed property with the same conversion rules as TolCkBx. Its value has no effect
    ''' on any other field in the class.
    ''' </summary>
    Property SummaryDataCkBx
        Get
            Return Me.cSummaryDataCkBx
        End Get
        Set(Value)
            ' Worked case: setting SummaryDataCkBx to 0 stores False, and setting it to -1 stores
            ' True. A read afterwards returns the boxed Boolean, not the number that was assigned.
            Me.cSummaryDataCkBx = Value
        End Set
    End Property
    ''' <summary>
    ''' The field underneath is a String, so a Boolean or number assigned here is stored as its text
    ''' form. A read returns exactly that string, with no path normalization.
    ''' </summary>
    Property PDFReportFolder
        Get
            Return Me.cPDFReportFolder
        End Get
        Set(Value)
            Me.cPDFReportFolder = Value
        End Set
    End Property
    ''' <summary>
    ''' The third Boolean-backed property, with the same conversions as TolCkBx and a default of
    ''' False on a new instance.
    ''' </summary>
    Property ReportCkBx
        Get
            Return Me.cReportCkBx
        End Get
        Set(Value)
            Me.cReportCkBx = Value
        End Set
    End Property

    ''' <summary>
    ''' The last property. It stores the name independently of PDFReportFolder, so changing either
    ''' leaves the other as it was.
    ''' </summary>
    Property ReportName
        Get
            Return Me.cReportName
        End Get
        Set(Value)
            ' The setter replaces the whole string and never appends, so setting ReportName twice
            ' keeps only the second value.
            Me.cReportName = Value
        End Set
    End Property


End Class
