''' <summary>
''' Holds up to ten independent password strings, each kept in its own private field and exposed
''' through a matching read/write property. No slot checks, combines or depends on any other slot,
''' so callers may set and read them in any order.
''' </summary>
Public Class PasswordMgr
    ''' <summary>
    ''' Each field stays Nothing until its property is first assigned.
    ''' </summary>
    Private cPassword1 As String
    Private cPassword2 As String
    Private cPassword3 As String
    Private cPassword4 As String
    Private cPassword5 As String
    Private cPassword6 As String
    Private cPassword7 As String
    Private cPassword8 As String
    Private cPassword9 As String
    Private cPassword10 As String

    ''' <summary>
    ''' With no As clause, the property is typed Object, so the setter accepts any value and the
    ''' getter hands back a String boxed as Object.
    ''' </summary>
    Public Property Password1()
        Get
            ' The getter returns its value by assigning to the property's own name.
            Password1 = cPassword1
        End Get
        Set(Value)
            ' A non-string value is converted to String on assignment, so setting 42 stores "42".
            cPassword1 = Value
        End Set
    End Property

    Public Property Password2()
        Get
            Password2 = cPassword2
        End Get
        Set(Value)
            cPassword2 = Value
        End Set
    End Property

    Public Property Password3()
        Get
            Password3 = cPassword3
        End Get
        Set(Value)
            cPassword3 = Value
        End Set
    End Property

    Public Property Password4()
        Get
            Password4 = cPassword4
        End Get
        Set(Value)
            cPassword4 = Value
        End Set
    End Property
    Public Property Password5()
        Get
            Password5 = cPassword5
        End Get
        Set(Value)
            cPassword5 = Value
        End Set
    End Property
    Public Property Password6()
        Get
            Password6 = cPassword6
        End Get
        Set(Value)
            cPassword6 = Value
        End Set
    End Property
    Public Property Password7()
        Get
            Password7 = cPassword7
        End Get
        Set(Value)
            cPassword7 = Value
        End Set
    End Property
    Public Property Password8()
        Get
            Password8 = cPassword8
        End Get
        Set(Value)
            cPassword8 = Value
        End Set
    End Property
    Public Property Password9()
        Get
            Password9 = cPassword9
        End Get
        Set(Value)
            cPassword9 = Value
        End Set
    End Property
    Public Property Password10()
        Get
            Password10 = cPassword10
        End Get
        Set(Value)
            cPassword10 = Value
        End Set
    End Property
End Class
