Imports System.IO

Public Class CheckProfile

    '***********************************
    ' This function return a boolean value
    'indicating the Profile is change or not
    'Input: Filename
    Public Shared Function Change(ByRef OldProfileDate As String, ByRef NewProfileDate As String, _
                                  RunStartTime As String, SetupInfoTemp As SetupInfo, FileName1 As String) As Boolean
        Dim Check As Boolean
        Dim FilePath1 As String = Path.Combine(Path.Combine(Environment.GetFolderPath( _
                                       Environment.SpecialFolder.CommonApplicationData), _
                                       "ProcessView\Settings"), FileName1)

        '======> Check if the profile was saved after the activation
        If (OldProfileDate = "") Then
            ' First call: both dates take the run start time, so the comparison below reports no
            ' change.
            OldProfileDate = RunStartTime
            NewProfileDate = RunStartTime
        End If

        ' If profile is not change then do nothing
        If (NewProfileDate = OldProfileDate) Then
            Change = False
            Return Change
        End If

        ' The old date advances before saving, so a later call with the same new date returns
        ' False even if no file was written.
        OldProfileDate = NewProfileDate
        If File.Exists(FilePath1) Then
            Try
                '======> SAVE the temporary info to the XML
                XmlFileHelper.SaveXML(FilePath1, SetupInfoTemp, GetType(SetupInfo))
            Catch
            End Try
        End If

        Change = True
        Return Change
    End Function
End Class
