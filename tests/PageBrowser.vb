Imports System.Net.Http
Imports System.Text.RegularExpressions

' A browser's view of the Forgot Password page served by host/run.sh: it keeps the session's cookie
' and posts the form back with its hidden fields, its enabled text fields and the button clicked.
Public Class PageBrowser
    Private Const PageUrl As String = "http://127.0.0.1:8080/ForgotPassword.aspx"
    Private ReadOnly client As New HttpClient()
    Public Property Html As String

    Public Sub New()
        ' As a browser that runs scripts: the page renders its client-side validation for it.
        client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0 Safari/537.36")
    End Sub

    Public Sub Open()
        Html = client.GetStringAsync(PageUrl).Result
    End Sub

    ' Clicks the button, with the fields given typed into the form first.
    Public Sub Click(button As String, ParamArray typed() As String)
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "submit" OrElse input.Value.Contains("disabled=") Then Continue For
            fields(name) = If(Attribute(input.Value, "value"), "")
        Next
        For i As Integer = 0 To typed.Length - 1 Step 2
            fields(typed(i)) = typed(i + 1)
        Next
        fields(button) = "x"
        Dim response As HttpResponseMessage = client.PostAsync(PageUrl, New FormUrlEncodedContent(fields)).Result
        Html = response.EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result
    End Sub

    Public ReadOnly Property Message As String
        Get
            Dim found As Match = Regex.Match(Html, "id=""uxMessageInfo""[^>]*>(.*?)</span>")
            Return If(found.Success, Net.WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
        End Get
    End Property

    ' The value of the input with that name, or Nothing where the page does not show it.
    Public Function Field(name As String) As String
        For Each input As Match In Regex.Matches(Html, "<input[^>]*>")
            If Attribute(input.Value, "name") = name Then Return If(Attribute(input.Value, "value"), "")
        Next
        Return Nothing
    End Function

    Private Shared Function Attribute(tag As String, name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, Net.WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ' The last value that the mail server's output (MAIL_LOG) shows in a message to that address
    ' after the given text, such as "is " in "Your OTP ... is 123456.".
    Public Shared Function LastMailed(address As String, before As String) As String
        Dim log As String
        Using reader As New IO.StreamReader(New IO.FileStream(Environment.GetEnvironmentVariable("MAIL_LOG"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            log = reader.ReadToEnd()
        End Using
        Dim last As String = Nothing
        For Each message As String In log.Split("END MESSAGE")
            If message.Contains(address) Then
                Dim found As Match = Regex.Match(message, Regex.Escape(before) & "(\w+)\.")
                If found.Success Then last = found.Groups(1).Value
            End If
        Next
        Return last
    End Function
End Class
