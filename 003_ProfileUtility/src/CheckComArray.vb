' Formatch returns True when Value appears in ComPortArray. When it does not appear, SaveFlag is
' non-empty and every entry is zero, it sets the first entry to 1 and writes the setup to the
' port's settings XML. In that case it also returns True.
Imports System.IO

Public Class CheckComArray

    ''' <summary>
    ''' ByRef lets the change to ComPortArray(0) reach the caller's SetupInfo.
    ''' </summary>
    Public Shared Function Formatch(ByRef SetupInfoTemp As SetupInfo, Value As Integer)
        Dim PortNumber As Integer
        Dim ComMatch As Boolean = False
        ' The search stops at the first matching entry.
        For PortNumber = 0 To SetupInfoTemp.ComPortArray.Length - 1
            If SetupInfoTemp.ComPortArray(PortNumber) = Value Then
                ComMatch = True
                Exit For
            End If
        Next

        'F4TS-1578  If no com array defined, preselect the CoM port for new unit.
        If ComMatch = False AndAlso Not String.IsNullOrEmpty(SetupInfoTemp.SaveFlag) Then
            Dim AllZero As Boolean = True
            For PortNumber = 0 To SetupInfoTemp.ComPortArray.Length - 1

                If SetupInfoTemp.ComPortArray(PortNumber) <> 0 Then
                    AllZero = False
                    Exit For
                End If
            Next

            ' Example: the array is {0,0,0}, Value is 2 and SaveFlag is non-empty. The array
            ' becomes {1,0,0}, is saved, and True is returned even though 2 is absent.
            If AllZero = True Then
                SetupInfoTemp.ComPortArray(0) = 1  'SelectForm.Used() pre add an 1.

                Dim FileName As String
                FileName = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
                Dim Folder As String
                Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ProcessView\Settings")
                Dim NewLoc As String
                NewLoc = Path.Combine(Folder, FileName)
                FileName = "SettingsF4T" & SetupInfoTemp.ComPortNumber & ".XML"
                ' With ComPortNumber 3, this writes SettingsF4T3.XML under the common application
                ' data ProcessView\Settings folder.
                XmlFileHelper.SaveXML(Path.Combine(Folder, FileName), SetupInfoTemp, GetType(SetupInfo))
                Return True
            End If
        End If

        If ComMatch = True Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
