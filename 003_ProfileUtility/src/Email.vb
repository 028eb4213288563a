' Sends plain-text mail over SMTP in two ways. SendEmail takes every setting as an argument and
' gets host, port and SSL flag from GetSmtpSettings. Send reads up to ten recipients from
' user-level environment variables and passes each to SendEmail2, which reads sender, server, port
' and credentials from further environment variables. TestServerConnection uses the same lookup
' only to check that a TCP connection opens. Errors are shown in message boxes: SendEmail rethrows
' afterwards, while Send and SendEmail2 return False.
Imports System.Net.Mail
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Net

Public Class Email


    ''' <summary>
    ''' An unknown server type throws from GetSmtpSettings before any object is built, and the Using
    ''' blocks dispose the message and client whether or not sending succeeds.
    ''' </summary>
    Public Shared Sub SendEmail(serverType As String, fromEmail As String, fromName As String, toEmail As String, toName As String, subject As String, body As String, username As String, password As String)
        Try
            ' Validate server settings
            Dim smtpSettings = GetSmtpSettings(serverType)

            Using message As New MailMessage()
                message.From = New MailAddress(fromEmail, fromName)
                message.To.Add(New MailAddress(toEmail, toName))
                message.Subject = subject
                message.Body = body
                message.IsBodyHtml = False

                Using smtpClient As New SmtpClient(smtpSettings.ServerAddress, smtpSettings.Port)
                    smtpClient.EnableSsl = smtpSettings.EnableSsl
                    smtpClient.Credentials = New NetworkCredential(username, password)
                    smtpClient.DeliveryMethod = SmtpDeliveryMethod.Network
                    ' Timeout is in milliseconds, so a send still unfinished after 10 seconds
                    ' fails with an SmtpException.
                    smtpClient.Timeout = 10000

                    smtpClient.Send(message)
                End Using
            End Using
        Catch ex As SmtpException
            MessageBox.Show($"SMTP Error: {ex.Message}")
            ' A bare Throw keeps the original stack trace, so callers get the same exception after
            ' the user has already seen the dialog.
            Throw
        Catch ex As Exception
            MessageBox.Show($"Error sending email: {ex.Message}")
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Matches the RemoteCertificateValidationCallback signature and accepts a certificate only
    ''' when the SSL policy check found no errors.
    ''' </summary>
    Private Shared Function ValidateServerCertificate(sender As Object, certificate As X509Certificate, chain As X509Chain, sslPolicyErrors As SslPolicyErrors) As Boolean
        Return sslPolicyErrors = SslPolicyErrors.None
    End Function

    ''' <summary>
    ''' The type is lowercased first, so "Gmail" and "GMAIL" both match the first case. An unlisted
    ''' name throws ArgumentException, and Nothing throws NullReferenceException from ToLower; the
    ''' catch rethrows both unchanged.
    ''' </summary>
    Private Shared Function GetSmtpSettings(serverType As String) As (ServerAddress As String, Port As Integer, EnableSsl As Boolean)
        Try
            ' Determine server type and validate settings
            Select Case serverType.ToLower()
                Case "gmail"
                    Return ("smtp.gmail.com", 587, True)
                Case "google-relay"
                    Return ("smtp-relay.gmail.com", 587, True)
                Case "ionos"
                    Return ("smtp.ionos.com", 587, True)
                Case "outlook/office365"
                    Return ("smtp.office365.com", 587, True)
                Case "hotmail", "live"
                    Return ("smtp.live.com", 587, True)
                Case "yahoo"
                    Return ("smtp.mail.yahoo.com", 587, True)
                Case "godaddy"
                    Return ("smtpout.secureserver.net", 465, True)
                Case "zoho"
                    Return ("smtp.zoho.com", 587, True)
                Case "amazon-ses"
                    Return ("email-smtp.us-east-1.amazonaws.com", 587, True)
                Case "sendgrid"
                    Return ("smtp.sendgrid.net", 587, True)
                Case "mailgun"
                    Return ("smtp.mailgun.org", 587, True)
                Case Else
                    Throw New ArgumentException($"Unsupported email server type: {serverType}")
            End Select
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Proves only that a TCP connection to the host and port opens, with no SMTP exchange or
    ''' login. Any failure, including an unsupported type, yields False instead of an exception.
    ''' </summary>
    Public Shared Function TestServerConnection(serverType As String) As Boolean
        Try
            Dim smtpSettings = GetSmtpSettings(serverType)

            Using tcpClient As New System.Net.Sockets.TcpClient()
                tcpClient.Connect(smtpSettings.ServerAddress, smtpSettings.Port)
                Return tcpClient.Connected
            End Using
        Catch
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Counts the network as available when a read stream to the fixed web address opens; any
    ''' exception gives False.
    ''' </summary>
    Private Function IsConnected() As Boolean

        Try

            Using client = New WebClient()

                Using stream = client.OpenRead("http://www.google.com")

                    Return True

                End Using

            End Using

        Catch

            Return False

        End Try

    End Function
    ''' <summary>
    ''' The result starts as True and any failed recipient sets it to False. One bad address does
    ''' not stop delivery to the rest, but the overall result then reports failure.
    ''' </summary>
    Public Shared Function Send(BodyText As String) As Boolean
        Send = True
        Try
            Using myPing As New System.Net.NetworkInformation.Ping
                ' One ping with a 2000 ms timeout gates the whole send. If it fails, no
                ' environment variables are read and the user is told there is no connection.
                If myPing.Send("8.8.8.8", 2000).Status = System.Net.NetworkInformation.IPStatus.Success Then
                    'Connected
                    Dim toEmailAddressCounter As Integer
                    Dim toEmailValue As String

                    Dim toEmailAddress(9) As String
                    toEmailAddressCounter = 1
                    ' Variables are numbered 1 to 10 while the array is indexed 0 to 9, hence the
                    ' minus one. An unset or empty variable leaves its slot as Nothing.
                    Do Until toEmailAddressCounter > 10
                        toEmailValue = Environment.GetEnvironmentVariable($"MY_TO_EMAIL{toEmailAddressCounter}", EnvironmentVariableTarget.User)
                        If String.IsNullOrEmpty(toEmailValue) = False Then
                            toEmailAddress(toEmailAddressCounter - 1) = toEmailValue
                        End If
                        toEmailAddressCounter = toEmailAddressCounter + 1
                    Loop

                    ' Add more to emails
                    Dim ToReciepents(9) As String

                    toEmailAddressCounter = 1
                    Do Until toEmailAddressCounter > 10
                        ' Display names use the same numbering, so MY_TO_RECIPIENTn goes with
                        ' MY_TO_EMAILn.
                        toEmailValue = Environment.GetEnvironmentVariable($"MY_TO_RECIPIENT{toEmailAddressCounter}", EnvironmentVariableTarget.User)
                        If String.IsNullOrEmpty(toEmailValue) = False Then
                            ToReciepents(toEmailAddressCounter - 1) = toEmailValue
                        End If
                        toEmailAddressCounter = toEmailAddressCounter + 1
                    Loop

                    Dim toEmailAddressUsed As Integer = 0
                    ' Only non-empty addresses are counted, and the loop below uses that many
                    ' leading slots, so addresses are expected to be numbered from 1 without gaps.
                    ' For example, with MY_TO_EMAIL1 to 3 set, the count is 3 and slots 0, 1 and 2
                    ' are sent.
                    For Each u In toEmailAddress
                        If String.IsNullOrEmpty(u) = False Then
                            toEmailAddressUsed = toEmailAddressUsed + 1
                        End If
                    Next

                    For s As Integer = 0 To toEmailAddressUsed - 1
                        Try


                            ' SendEmail2 shows its own error dialog and returns False, so a
                            ' failure here is only recorded in the result.
                            If SendEmail2(BodyText, toEmailAddress(s), ToReciepents(s)) = False Then
                                Send = False
                            End If
                        Catch ex As Exception
                            MessageBox.Show("Email Error sending to Name:" + ToReciepents(s) + "Email Address: " + toEmailAddress(s) + ": " & ex.Message)
                            Send = False
                        End Try

                    Next
                Else
                    'no connection
                    MessageBox.Show("You Are Not Connected To The Internet , Please Check Your Connection And Try Again", "Connection Error")
                    Send = False
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show("Error Sending Email: " & ex.Message)
            Send = False
        End Try
    End Function

    ''' <summary>
    ''' All settings except the body and recipient are read from user-level environment variables on
    ''' each call, and SSL is always enabled, whatever the port.
    ''' </summary>
    Public Shared Function SendEmail2(BodyText As String, toEmail As String, toName As String) As Boolean

        Try
            Dim subject As String = System.Environment.GetEnvironmentVariable("MY_EMAIL_SUBJECT", EnvironmentVariableTarget.User)
            Dim smtpServer As String = System.Environment.GetEnvironmentVariable("MY_SMTP", EnvironmentVariableTarget.User)
            Dim smtpPassword As String = System.Environment.GetEnvironmentVariable("MY_TO_EMAIL_PW", EnvironmentVariableTarget.User)
            Dim smtpFrom As String = System.Environment.GetEnvironmentVariable("MY_FROM_EMAIL_ADDR", EnvironmentVariableTarget.User)
            Dim smtpFromSender As String = System.Environment.GetEnvironmentVariable("MY_FROM_SENDER", EnvironmentVariableTarget.User)
            Dim smtpUserName As String = System.Environment.GetEnvironmentVariable("MY_TO_EMAIL_ADDR", EnvironmentVariableTarget.User)
            ' An unset port variable converts to 0, while non-numeric text throws FormatException,
            ' which the general catch turns into False.
            Dim smtpPort As Integer = Convert.ToInt32(System.Environment.GetEnvironmentVariable("MY_EMAIL_PORT", EnvironmentVariableTarget.User))

            ' Setup mail stuff
            Using mailMsg As New MailMessage
                mailMsg.From = New MailAddress(smtpFrom, smtpFromSender)

                mailMsg.To.Add(New MailAddress(toEmail, toName))
                mailMsg.Subject = subject
                mailMsg.Body = BodyText
                mailMsg.IsBodyHtml = False
                Using smtp As New SmtpClient(smtpServer, smtpPort)

                    smtp.EnableSsl = True
                    smtp.Credentials = New System.Net.NetworkCredential(smtpUserName, smtpPassword)
                    smtp.DeliveryMethod = SmtpDeliveryMethod.Network
                    smtp.Timeout = 10000
                    smtp.Send(mailMsg)
                    ' Set only after Send returns without an exception, so True means the server
                    ' accepted the message.
                    SendEmail2 = True
                End Using
            End Using
        Catch ex As System.Net.Mail.SmtpException
            MessageBox.Show("Error sending email: " & ex.Message)
            SendEmail2 = False
        Catch ex As Exception
            MessageBox.Show("Error sending email: " & ex.Message)
            SendEmail2 = False
        End Try
    End Function
End Class
