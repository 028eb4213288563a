Imports System.Text

Public Class GetPWUN

    ' Everything in this class is static, therefore does not require an instance of the class
    Public Shared Function Pword(ByVal ConnectionString As String)

        Dim sb As New StringBuilder
        Dim n As Integer
        Dim c As Char

        ' IndexOf is 0-based but GetChar is 1-based, so adding 9 for "Password=" plus 1 lands on
        ' the value's first character. For example, "Password=abc;" gives 0 + 10 = 10, which
        ' GetChar reads as "a".
        n = ConnectionString.IndexOf("Password")
        If n < 0 Then Return ""

        ' Add to the index value to get to the beginning of the Password
        n = n + 10

        c = CharAt(ConnectionString, n)
        If c = ";"c Then Return ""
        sb.Append(c)
        n = n + 1   ' Increment to the next character in the string
        c = CharAt(ConnectionString, n)
        ' Reading stops at ";", at the end of the string, or at absolute position 500.
        While c <> ";" And (n < 500)   ' Get chars until the semi-colen (error trap allows only 500 characters to be processed)
            sb.Append(c)
            n = n + 1   ' Increment to the next character in the string
            c = CharAt(ConnectionString, n)
        End While

        Pword = sb.ToString

    End Function

    Public Shared Function Uname(ByVal ConnectionString As String)

        Dim sb As New StringBuilder
        Dim n As Integer
        Dim c As Char

        ' "User ID=" is 8 characters, so the 0-based index plus 9 is the value's 1-based start.
        ' For example, "User ID=sa;" gives 9, which is "s".
        n = ConnectionString.IndexOf("User ID")
        If n < 0 Then Return ""

        ' Add to the index value to get to the beginning of the User ID
        n = n + 9

        c = CharAt(ConnectionString, n)
        If c = ";"c Then Return ""
        sb.Append(c)
        n = n + 1   ' Increment to the next character in the string
        c = CharAt(ConnectionString, n)
        While c <> ";" And (n < 500)   ' Get chars until the semi-colen (error trap allows only 500 characters to be processed)
            sb.Append(c)
            n = n + 1   ' Increment to the next character in the string
            c = CharAt(ConnectionString, n)
        End While

        Uname = sb.ToString

    End Function

    Public Shared Function DBname(ByVal ConnectionString As String)

        Dim sb As New StringBuilder
        Dim c As Char
        Dim n As Integer

        ' Positions are 1-based. The value starts at 13 when the string begins with "D", otherwise
        ' at 14, and it ends at a comma rather than a semicolon.
        If GetChar(ConnectionString, 1) = "D" Then
            c = GetChar(ConnectionString, 13)
            n = 0
            sb.Append(c)
            n = 14
            c = GetChar(ConnectionString, 14)
            While c <> "," And (n < 500)   ' Get chars until the comma (error trap allows only 500 characters to be processed)
                sb.Append(c)
                n = n + 1   ' Increment to the next character in the string
                c = GetChar(ConnectionString, n)
            End While
        Else
            c = GetChar(ConnectionString, 14)
            n = 0
            sb.Append(c)
            n = 15
            c = GetChar(ConnectionString, 15)
            While c <> "," And (n < 500)   ' Get chars until the comma (error trap allows only 500 characters to be processed)
                sb.Append(c)
                n = n + 1   ' Increment to the next character in the string
                c = GetChar(ConnectionString, n)
            End While
        End If

        DBname = sb.ToString

    End Function

    ' Returns the 1-based character at n, or ";" once past the end of the string
    Private Shared Function CharAt(ByVal s As String, ByVal n As Integer) As Char
        If n > s.Length Then Return ";"c
        Return GetChar(s, n)
    End Function
End Class
