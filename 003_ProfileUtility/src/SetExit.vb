Imports VB = Microsoft.VisualBasic
Partial Public Class SetExit

End Class
