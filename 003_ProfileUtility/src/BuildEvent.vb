''' <summary>
''' Builds a block of "label: value" lines from the form's eight EventText controls. Each visible
''' control's text is paired with the string argument of the same number, and hidden controls are
''' skipped.
''' </summary>
Public Class BuildEvent
    ''' <summary>
    ''' Profile is never read. With no declared return type, the function returns an Object holding
    ''' a String. It returns "" when no control is visible.
    ''' </summary>
    Public Shared Function StringIt(ControlMain As Main1, Profile As Profile1, Str1 As String, Str2 As String, Str3 As String, Str4 As String, Str5 As String, Str6 As String, Str7 As String, Str8 As String)
        Dim Str As String = ""
        ' Only this line adds two CRLFs, and it assigns instead of appending. If EventText1 is
        ' hidden, the output starts with the single CRLF of the next visible control. Line breaks
        ' inside a label become spaces, so each entry stays on one line.
        If ControlMain.EventText1.Visible Then Str = vbCrLf & vbCrLf & (ControlMain.EventText1.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str1)
        If ControlMain.EventText2.Visible Then Str = Str & vbCrLf & (ControlMain.EventText2.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str2)
        If ControlMain.EventText3.Visible Then Str = Str & vbCrLf & (ControlMain.EventText3.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str3)
        If ControlMain.EventText4.Visible Then Str = Str & vbCrLf & (ControlMain.EventText4.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str4)
        If ControlMain.EventText5.Visible Then Str = Str & vbCrLf & (ControlMain.EventText5.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str5)
        If ControlMain.EventText6.Visible Then Str = Str & vbCrLf & (ControlMain.EventText6.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str6)
        If ControlMain.EventText7.Visible Then Str = Str & vbCrLf & (ControlMain.EventText7.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str7)
        If ControlMain.EventText8.Visible Then Str = Str & vbCrLf & (ControlMain.EventText8.Text.Replace(vbLf, " ").Replace(vbCr, " ") & ": " & Str8)
        Return Str
    End Function
End Class
