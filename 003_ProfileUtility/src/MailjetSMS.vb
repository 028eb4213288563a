Imports System.Net.Http

Public Class MailjetSMS
    Private ReadOnly BearerToken As String = "YOUR_MAILJET_BEARER_TOKEN"
    Private apiKey As String = "YOUR_MAILJET_API_KEY"
    Private apiSecret As String = "YOUR_MAILJET_API_SECRET"
    'generate a secure API key and secret as follows
    'Visit https://app.mailjet.com/account/apikeys
    ' Click "Create API Key"
    '   Give it a name (e.g., "My SMS Service Key")
    '  Set permissions 
    '  Click "Create"
    '  Copy and store the Secret Key securely 
    ' The Secret Key is only shown once

    Dim attAddress As String = "5550100123@txt.att.net" 'sms address to receive a text from mailjet

    'NEW WAY TO SEND SMS VIA MAILJET


    Public Async Function SendSingleSMS() As Task
        Using client As New HttpClient()
            ' Basic authentication sends "apiKey:apiSecret" as ASCII bytes encoded in base64. A
            ' non-ASCII character in either value becomes "?" before it is encoded.
            client.DefaultRequestHeaders.Authorization = New Headers.AuthenticationHeaderValue("Basic", Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes($"{apiKey}:{apiSecret}")))

            Dim jsonBody As String

            ' The body is built by string concatenation and attAddress is inserted without
            ' escaping, so it must not contain a quote or a backslash.
            jsonBody = "{"
            jsonBody += """Messages"": [{"
            jsonBody += """From"": ""sms.sender@mail.example"","
            jsonBody += """To"": """ & attAddress & ""","
            jsonBody += """Text"": ""Test1"""
            jsonBody += "}]}"
            Dim response = Await client.PostAsync("https://api.mailjet.com/v4/sms-send", New StringContent(jsonBody, System.Text.Encoding.UTF8, "application/json"))

            ' PostAsync throws only on transport failure. An error status from the service arrives
            ' here as an ordinary response.
            Dim responseBody = Await response.Content.ReadAsStringAsync()
            If Not response.IsSuccessStatusCode Then
                Throw New HttpRequestException($"SMS send returned status {CInt(response.StatusCode)}: {responseBody}")
            End If

        End Using
    End Function



End Class
