''' <summary>
''' Holds thirteen Boolean flags, five named and eight spare, each exposed through a public
''' read/write property with no other logic. The properties have no As clause, so they are typed
''' Object. A getter hands back the Boolean boxed, and a setter converts whatever it receives to
''' Boolean when storing it. No member reads or changes another, so the flags are independent.
''' </summary>
Public Class InitMgr

    ''' <summary>
    ''' Each backing field starts as False, so every property reads False until it is set.
    ''' </summary>
    Private cF4TCkBx As Boolean
    Private cWebDaqCkBx As Boolean
    Private cD4TCkBx As Boolean
    Private cUnitronicsPLCCkBx As Boolean
    Private cF4CkBx As Boolean
    Private cSpare1 As Boolean
    Private cSpare2 As Boolean
    Private cSpare3 As Boolean
    Private cSpare4 As Boolean
    Private cSpare5 As Boolean
    Private cSpare6 As Boolean
    Private cSpare7 As Boolean
    Private cSpare8 As Boolean

    Public Property F4TCkBx
        Get
            Return cF4TCkBx
        End Get
        Set(ByVal value)
            ' The Object value is converted to Boolean here. True, a nonzero number or the string
            ' "True" store True, and Nothing or 0 store False. A string such as "yes" cannot be
            ' converted and throws InvalidCastException.
            cF4TCkBx = value
        End Set
    End Property
    Public Property WebDaqCkBx
        Get
            Return cWebDaqCkBx
        End Get
        Set(ByVal value)
            cWebDaqCkBx = value
        End Set
    End Property

    Public Property D4TCkBx
        Get
            Return cD4TCkBx
        End Get
        Set(ByVal value)
            cD4TCkBx = value
        End Set
    End Property

    Public Property UnitronicsPLCCkBx
        Get
            Return cUnitronicsPLCCkBx
        End Get
        Set(ByVal value)
            cUnitronicsPLCCkBx = value
        End Set
    End Property

    Public Property F4CkBx
        Get
            Return cF4CkBx
        End Get
        Set(ByVal value)
            cF4CkBx = value
        End Set
    End Property

    ''' <summary>
    ''' Spare1 to Spare8 behave exactly like the named flags and are not read anywhere in this
    ''' class.
    ''' </summary>
    Public Property Spare1
        Get
            Return cSpare1
        End Get
        Set(ByVal value)
            cSpare1 = value
        End Set
    End Property

    Public Property Spare2
        Get
            Return cSpare2
        End Get
        Set(ByVal value)
            cSpare2 = value
        End Set
    End Property

    Public Property Spare3
        Get
            Return cSpare3
        End Get
        Set(ByVal value)
            cSpare3 = value
        End Set
    End Property

    Public Property Spare4
        Get
            Return cSpare4
        End Get
        Set(ByVal value)
            cSpare4 = value
        End Set
    End Property

    Public Property Spare5
        Get
            Return cSpare5
        End Get
        Set(ByVal value)
            cSpare5 = value
        End Set
    End Property

    Public Property Spare6
        Get
            Return cSpare6
        End Get
        Set(ByVal value)
            cSpare6 = value
        End Set
    End Property
    Public Property Spare7
        Get
            Return cSpare7
        End Get
        Set(ByVal value)
            cSpare7 = value
        End Set
    End Property
    Public Property Spare8
        Get
            Return cSpare8
        End Get
        Set(ByVal value)
            cSpare8 = value
        End Set
    End Property
End Class
