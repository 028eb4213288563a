' Loads DataLogSettings from an XML file named by Filename under the common application data
' folder's ProcessView\Settings directory, returning the passed-in object unchanged when the file
' is absent.
Imports System.IO

Public Class GetDataLogSettings
    Public Shared Function Readfile(ByVal DataLogSettingsTemp As DataLogSettings, ByVal Filename As String)
        Dim FilePath As String = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings"), Filename)


        If IO.File.Exists(FilePath) Then
            ' The serializer is built from the argument's runtime type, so the argument must not
            ' be Nothing.
            Dim reader = New Xml.Serialization.XmlSerializer(DataLogSettingsTemp.GetType)
            Dim FileOpen As New IO.FileStream(FilePath, IO.FileMode.Open, IO.FileAccess.Read)
            Try
                DataLogSettingsTemp = CType(reader.Deserialize(FileOpen), DataLogSettings)
            Finally
                FileOpen.Close()
            End Try
        End If
        Return DataLogSettingsTemp
    End Function
End Class
