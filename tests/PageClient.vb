''' <summary>
''' Drives the served page as a browser does: signs in at a store counter through the sign-in
''' stand-in, keeps the session cookie and posts the form back with its fields.
''' </summary>
Public Class PageClient

    Public Shared ReadOnly SiteUrl As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/PharmacyStore/StoreReorderUpdation.aspx"

    Private ReadOnly _client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = False})
    Private ReadOnly _buttons As New Dictionary(Of String, String)
    Public ReadOnly Fields As New Dictionary(Of String, String)
    Public Property Html As String

    Public Shared Function SignIn(ByVal counter As String) As PageClient
        Dim _page As New PageClient
        _page.Send(HttpMethod.Post, "/Login.aspx", "counter=" & WebUtility.UrlEncode(counter))
        _page.Load(_page.Send(HttpMethod.Get, PagePath, Nothing))
        Return _page
    End Function

    Public Function Send(ByVal method As HttpMethod, ByVal path As String, ByVal body As String) As HttpResponseMessage
        Dim _request As New HttpRequestMessage(method, SiteUrl & path)
        If body IsNot Nothing Then _request.Content = New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")
        Return _client.SendAsync(_request).Result
    End Function

    ''' <summary>Posts the form back through the named submit button, as a click on it does.</summary>
    Public Sub Click(ByVal button As String)
        Dim _body = Fields.Concat({New KeyValuePair(Of String, String)(button, _buttons(button))})
        Load(Send(HttpMethod.Post, PagePath, String.Join("&", _body.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))))
    End Sub

    ''' <summary>Ticks the category whose hidden code is the given one.</summary>
    Public Sub Tick(ByVal categoryCode As String)
        Dim _code = Fields.First(Function(f) f.Key.EndsWith("$hdnCatCode") AndAlso f.Value = categoryCode)
        Fields(_code.Key.Replace("$hdnCatCode", "$chkRoWSelect")) = "on"
    End Sub

    ''' <summary>The name of a control in a row (from 0) of the entry panel's items.</summary>
    Public Shared Function RowField(ByVal row As Integer, ByVal control As String) As String
        Return String.Format("rptReorderUpdation$ctl{0:00}${1}", row + 1, control)
    End Function

    ''' <summary>The messages the page asked ShowError to show, as "Kind: text".</summary>
    Public ReadOnly Property Messages As List(Of String)
        Get
            Return (From _m As Match In Regex.Matches(Html, "ShowError\('([^']*)',\s*'([^']*)'\)") Select _m.Groups(1).Value & ": " & _m.Groups(2).Value.Trim()).ToList()
        End Get
    End Property

    Public ReadOnly Property EntryShown As Boolean
        Get
            Return Html.Contains("id=""divReorderUpdationEntry""")
        End Get
    End Property

    Private Sub Load(ByVal response As HttpResponseMessage)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Html = response.Content.ReadAsStringAsync().Result
        Fields.Clear()
        _buttons.Clear()
        For Each _tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim _a = Attributes(_tag.Value)
            If Not _a.ContainsKey("name") Then Continue For
            Select Case _a("type")
                Case "submit" : _buttons(_a("name")) = _a("value")
                Case "checkbox" : If _a.ContainsKey("checked") Then Fields(_a("name")) = "on"
                Case Else : Fields(_a("name")) = If(_a.ContainsKey("value"), _a("value"), "")
            End Select
        Next
        For Each _select As Match In Regex.Matches(Html, "(<select\b[^>]*>)(.*?)</select>", RegexOptions.Singleline)
            Dim _selected = Regex.Match(_select.Groups(2).Value, "<option selected=""selected"" value=""([^""]*)""")
            Fields(Attributes(_select.Groups(1).Value)("name")) = WebUtility.HtmlDecode(_selected.Groups(1).Value)
        Next
    End Sub

    Private Shared Function Attributes(ByVal tag As String) As Dictionary(Of String, String)
        Dim _attributes As New Dictionary(Of String, String)
        For Each _m As Match In Regex.Matches(tag, "([\w-]+)=""([^""]*)""")
            _attributes(_m.Groups(1).Value.ToLowerInvariant()) = WebUtility.HtmlDecode(_m.Groups(2).Value)
        Next
        Return _attributes
    End Function

End Class
