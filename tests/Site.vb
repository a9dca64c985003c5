''' <summary>
''' One browser session on the served site (SITE_URL): signs in, opens the page and posts its form back.
''' </summary>
Public Class Site
    Public Shared ReadOnly BaseUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/Laundry/UniformIssueList.aspx"
    Public Const Prefix As String = "ctl00$ContentPlaceHolder1$"

    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False}) With {.BaseAddress = New Uri(BaseUrl)}

    ''' <summary>The last page the site sent.</summary>
    Public Property Html As String

    Public Function Send(ByVal method As HttpMethod, ByVal path As String, Optional ByVal form As Dictionary(Of String, String) = Nothing) As HttpResponseMessage
        Dim request As New HttpRequestMessage(method, path)
        If form IsNot Nothing Then request.Content = New FormUrlEncodedContent(form)
        Dim response As HttpResponseMessage = _client.SendAsync(request).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return response
    End Function

    ''' <summary>Signs in through the sign-in page and opens the Uniform Issue List.</summary>
    Public Shared Function SignedIn() As Site
        Dim browser As New Site()
        Dim response As HttpResponseMessage = browser.Send(HttpMethod.Post, "/Login.aspx?ReturnUrl=" & Uri.EscapeDataString(PagePath),
            New Dictionary(Of String, String) From {{"UserCode", "TESTER"}, {"HoCode", "HO1"}})
        browser.Send(HttpMethod.Get, response.Headers.Location.OriginalString)
        Return browser
    End Function

    ''' <summary>
    ''' Posts the form as a browser does when the button is clicked: every named input with its value, radio
    ''' buttons only when checked, of the submit buttons only the clicked one. Keys of changes drop the page prefix.
    ''' </summary>
    Public Function Click(ByVal button As String, Optional ByVal changes As Dictionary(Of String, String) = Nothing, Optional ByVal inUpdatePanel As Boolean = False) As String
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim attributes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For Each attribute As Match In Regex.Matches(input.Value, "([\w-]+)=""([^""]*)""")
                attributes(attribute.Groups(1).Value) = WebUtility.HtmlDecode(attribute.Groups(2).Value)
            Next
            If Not attributes.ContainsKey("name") Then Continue For
            Select Case attributes("type")
                Case "submit", "image", "button"
                    Continue For
                Case "radio"
                    If Not input.Value.Contains("checked=") Then Continue For
            End Select
            form(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "")
        Next
        If button = "cmdCancel" Then
            form("__EVENTTARGET") = Prefix & button
        Else
            form(Prefix & button) = "clicked"
        End If
        If changes IsNot Nothing Then
            For Each change As KeyValuePair(Of String, String) In changes
                form(Prefix & change.Key) = change.Value
            Next
        End If
        If inUpdatePanel Then
            ' What the UpdatePanel's script posts for a partial postback.
            form("ctl00$ScriptManager1") = Prefix & "UpdatePanel2|" & Prefix & button
            form("__ASYNCPOST") = "true"
            _client.DefaultRequestHeaders.Add("X-MicrosoftAjax", "Delta=true")
        End If
        Send(HttpMethod.Post, PagePath, form)
        _client.DefaultRequestHeaders.Remove("X-MicrosoftAjax")
        Return Html
    End Function

    ''' <summary>The value of the page's input whose id ends with the given one.</summary>
    Public Function Value(ByVal id As String) As String
        Dim input As Match = Regex.Match(Html, "<input\b[^>]*id=""[\w]*" & id & """[^>]*>")
        Return WebUtility.HtmlDecode(Regex.Match(input.Value, "value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>Of every listed row, its hidden fields' values joined by a space, sorted.</summary>
    Public Function Rows(ByVal ParamArray fields As String()) As String()
        Dim values = fields.Select(Function(field) Regex.Matches(Html, "\$" & field & """ id=""[^""]*"" type=""hidden"" value=""([^""]*)""").Cast(Of Match)().Select(Function(m) m.Groups(1).Value).ToList()).ToList()
        Return Enumerable.Range(0, values(0).Count).Select(Function(i) String.Join(" ", values.Select(Function(v) v(i)))).OrderBy(Function(row) row).ToArray()
    End Function

    ''' <summary>The text of a summary counter (divHr, divHod, divtotReq).</summary>
    Public Function Counter(ByVal id As String) As String
        Return Regex.Match(Html, "id=""ctl00_ContentPlaceHolder1_" & id & """[^>]*>\s*(\d+)").Groups(1).Value
    End Function
End Class
