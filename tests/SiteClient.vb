Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>A browser's part against the running test site (SITE_URL): its cookies, the rendered form's fields and postbacks.</summary>
Public Class SiteClient
    Public Const PagePath As String = "OP/LabBillRefund.aspx"
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False}) With {
        .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8081/"))}

    ''' <summary>Signs in through the stand-in sign-in with the sample's codes, as ADMIN unless another user code is given.</summary>
    Public Sub SignIn(Optional ByVal userCode As String = "ADMIN")
        Send(HttpMethod.Post, "Login.aspx", New FormUrlEncodedContent(New Dictionary(Of String, String) From {
            {"UserCode", userCode}, {"HoCode", "H1"}, {"OutletCode", "OU1"}, {"CounterCode", "CN1"}}))
    End Sub

    Public Function Send(ByVal method As HttpMethod, ByVal path As String, ByVal content As HttpContent) As HttpResponseMessage
        Return client.SendAsync(New HttpRequestMessage(method, path) With {.Content = content}).Result
    End Function

    Public Function GetPage(ByVal path As String) As String
        Return Send(HttpMethod.Get, path, Nothing).Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>Posts the rendered form back as a browser does for the event target, with the fields given as name, value pairs changed.</summary>
    Public Function PostBack(ByVal page As String, ByVal path As String, ByVal target As String, ByVal ParamArray changes As String()) As String
        Dim fields As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(page, "<input[^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            If name IsNot Nothing AndAlso Attribute(input.Value, "type") <> "submit" AndAlso Attribute(input.Value, "type") <> "button" Then
                fields(name) = If(Attribute(input.Value, "value"), "")
            End If
        Next
        For Each dropDown As Match In Regex.Matches(page, "<select name=""([^""]*)"".*?</select>", RegexOptions.Singleline)
            Dim selected As Match = Regex.Match(dropDown.Value, "<option selected=""selected"" value=""([^""]*)""")
            fields(dropDown.Groups(1).Value) = If(selected.Success, selected, Regex.Match(dropDown.Value, "<option value=""([^""]*)""")).Groups(1).Value
        Next
        fields("__EVENTTARGET") = target
        fields("__EVENTARGUMENT") = ""
        For i As Integer = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        Return Send(HttpMethod.Post, path, New FormUrlEncodedContent(fields)).Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>The value of the input with that id.</summary>
    Public Shared Function InputValue(ByVal page As String, ByVal id As String) As String
        Return Attribute(Regex.Match(page, "<input[^>]*id=""" & id & """[^>]*>").Value, "value")
    End Function

    ''' <summary>The text of the element with that id.</summary>
    Public Shared Function Text(ByVal page As String, ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(page, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value).Trim()
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function
End Class
