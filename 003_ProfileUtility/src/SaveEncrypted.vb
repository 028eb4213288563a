' Encrypts the connectionStrings section of the given executable's configuration file with the
' DPAPI provider and saves the file.
Imports System.Configuration

Public Class SaveEncrypted

    Public Shared Sub ConnectionString(ByVal ConfigFilePath As String, ByVal ConnectionString As String)
        Try
            Dim oConfig As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigFilePath)
            Dim oSection As ConnectionStringsSection = DirectCast(oConfig.GetSection("connectionStrings"), ConnectionStringsSection)
            ' The check leaves an already encrypted section as it is.
            If (Not (oSection.SectionInformation.IsProtected)) Then
                oSection.SectionInformation.ProtectSection("DataProtectionConfigurationProvider")
            End If
            ' Save runs in both cases, writing the file even when nothing changed.
            oConfig.Save()
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class
