''' <summary>
''' Holds two Short state values; the properties are typed Object, so a value set on them is
''' converted to Short when stored.
''' </summary>
Public Class Alarm
    Private cState1 As Short
    Private cState2 As Short


    Public Property State1()
        Get
            Return cState1
        End Get

        Set(value)
            cState1 = value
        End Set
    End Property

    Public Property State2()
        Get
            Return cState2
        End Get

        Set(value)
            cState2 = value
        End Set
    End Property

End Class
