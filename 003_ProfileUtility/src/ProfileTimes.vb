''' <summary>
''' Holds a step time and a total time as string parts, each defaulting to "00". The setters that
''' check their input turn Nothing or an empty string into "00", so callers read "00" rather than an
''' empty value.
''' </summary>
Public Class ProfileTimes
    Private cStepTimeHr As String = "00"
    ''' <summary>
    ''' With no initializer this starts as Nothing, and the StepTimeMin getter covers that by
    ''' returning "00".
    ''' </summary>
    Private cStepTimeMin As String
    Private cStepTimeSec As String = "00"
    Private cTotalTimeHr As String = "00"
    Private cTotalTimeMin As String = "00"

    Public Property StepTimeHr
        Get
            ' In Visual Basic, comparing a String to Nothing with = is also true for "", so an
            ' empty field reads back as "00".
            If cStepTimeHr = Nothing Then
                Return "00"
            Else
                Return cStepTimeHr
            End If
        End Get
        Set(value)
            ' The property has no declared type, so value is an Object, and both "" and Nothing
            ' take this branch.
            If value = Nothing Then
                cStepTimeHr = "00"

            Else
                cStepTimeHr = value
            End If
        End Set
    End Property
    Public Property StepTimeMin
        Get
            If cStepTimeMin = Nothing Then
                Return "00"
            Else
                Return cStepTimeMin
            End If
        End Get
        Set(value)
            If value = Nothing Then
                cStepTimeMin = "00"
            Else
                cStepTimeMin = value
            End If
        End Set
    End Property
    Public Property StepTimeSec
        Get
            ' Returns whatever was last assigned, with no defaulting.
            Return cStepTimeSec
        End Get
        Set(value)
            cStepTimeSec = value
        End Set
    End Property

    Public Property TotalTimeHr
        Get
            ' No check is needed here because the field starts at "00" and the setter never stores
            ' Nothing or "".
            Return cTotalTimeHr
        End Get
        Set(value)
            If value = Nothing Then
                cTotalTimeHr = "00"
            Else
                cTotalTimeHr = value
            End If
        End Set
    End Property
    Public Property TotalTimeMin
        Get
            Return cTotalTimeMin
        End Get
        Set(value)
            If value = Nothing Then
                cTotalTimeMin = "00"
            Else
                cTotalTimeMin = value
            End If
        End Set
    End Property
End Class
