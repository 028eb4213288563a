''' <summary>
''' Provides a shared SaveValues method that accepts a SetupInfo and returns without acting on it.
''' </summary>
Public Class Access
    Public Shared Sub SaveValues(ByVal SetupInfoTemp As SetupInfo)

    End Sub
End Class
