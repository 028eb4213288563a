' Replaces every character that Windows forbids in a file name or a path with the given string,
' using one regex character class built from both invalid-character sets.
Option Strict On
Option Explicit On

Imports System.Text.RegularExpressions
Imports System.IO

Public Class FileNameValidator
    Public Shared Function RemoveFileNameChars(input As String, replacement As String) As String
        ' Include both filename and path invalid characters
        Dim regexSearch = New String(Path.GetInvalidFileNameChars()) &
                     New String(Path.GetInvalidPathChars())
        Dim r = New Regex(String.Format("[{0}]",
                                Regex.Escape(regexSearch)))
        Return r.Replace(input, replacement)
    End Function
End Class
