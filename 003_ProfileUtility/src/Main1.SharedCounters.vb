' Declares class-wide Shared Double and Integer fields on Main1, one copy for all instances, each
' starting at zero.
Partial Public Class Main1
    Inherits System.Windows.Forms.UserControl
    Public Shared MaxTimeOld4 As Double = 0
    Public Shared MaxTime4 As Double = 0
#Region "Some Public Variables"
    Public Shared InvalidChartValueCount As Integer = 0
    Public Shared OverflowExceptionCount As Integer = 0

#End Region
End Class
