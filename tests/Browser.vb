Imports System.Linq
Imports System.Net
Imports System.Net.Http
Imports System.Text
Imports System.Text.RegularExpressions

'A browser's requests to the site: its session cookie, the page's form fields as rendered, and postbacks.
Public Class Browser
    ''' <summary>
    ''' Every postback goes to this page.
    ''' </summary>
    Public Const Page As String = SiteFixture.BaseUrl & "/PharmacyStore/IndentAuthorize.aspx"
    ''' <summary>
    ''' Each Browser keeps its own cookies, and so its own session, across calls. Redirects are not
    ''' followed, so tests can see the 302 to sign-in themselves.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer, .AllowAutoRedirect = False})
    Public Html As String
    ''' <summary>
    ''' Replaced on every full-page read, and used as the starting point for each Post.
    ''' </summary>
    Private fields As New Dictionary(Of String, String)

    Public Function Open() As HttpResponseMessage
        Dim response As HttpResponseMessage = client.GetAsync(Page).Result
        Read(response, False)
        Return response
    End Function

    Public Sub SignIn(ByVal store As String)
        ' The sign-in answers with a redirect that is not followed, so Open then loads the page to
        ' read its fields.
        Send(SiteFixture.BaseUrl & "/SignIn.aspx", "UserCode=TUS1&HoCode=H01&StoreCounter=" & store, False)
        Open()
    End Sub

    'Posts the form back with these fields changed (name, value, name, value ...), as a full or an UpdatePanel postback.
    Public Sub Post(ByVal async As Boolean, ByVal ParamArray changes() As String)
        ' A copy, so the changes made for one postback carry over only when the page renders them
        ' back.
        Dim posted As New Dictionary(Of String, String)(fields)
        For i As Integer = 0 To changes.Length - 1 Step 2
            posted(changes(i)) = changes(i + 1)
        Next
        ' Together with the X-MicrosoftAjax header added in Send, this makes the server answer as
        ' an UpdatePanel partial postback.
        If async Then posted("__ASYNCPOST") = "true"
        Read(Send(Page, String.Join("&", posted.Select(Function(f) f.Key & "=" & WebUtility.UrlEncode(f.Value))), async), async)
    End Sub

    'The indent numbers of the listed rows, in order.
    Public Function Rows() As Integer()
        ' Each input whose name ends in $innohidden gives one number, in page order, so every
        ' listed line yields its indent number.
        Return Regex.Matches(Html, "\$innohidden""[^>]*value=""(\d+)""").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value)).ToArray()
    End Function

    Public Function RowValue(ByVal field As String) As String
        ' The first matching field, which is the first row's, is used. An empty string is returned
        ' when no field matches.
        Return WebUtility.HtmlDecode(Regex.Match(Html, "\$" & field & """[^>]*value=""([^""]*)""").Groups(1).Value)
    End Function

    Private Function Send(ByVal url As String, ByVal body As String, ByVal async As Boolean) As HttpResponseMessage
        Dim request As New HttpRequestMessage(HttpMethod.Post, url) With {.Content = New StringContent(body, Encoding.UTF8, "application/x-www-form-urlencoded")}
        If async Then request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Return client.SendAsync(request).Result
    End Function

    'Keeps the fields a browser would post: named inputs that are enabled, not buttons, and checkboxes only when ticked.
    Private Sub Read(ByVal response As HttpResponseMessage, ByVal async As Boolean)
        Html = response.Content.ReadAsStringAsync().Result
        ' A partial response is not a whole form, so the fields from the last full page are kept.
        If async Then Return
        fields = New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input\b[^>]*>")
            ' When an attribute repeats within a tag, its first value is kept.
            Dim attributes As Dictionary(Of String, String) = Regex.Matches(tag.Value, "(\w+)=""([^""]*)""").Cast(Of Match)().
                GroupBy(Function(m) m.Groups(1).Value).ToDictionary(Function(g) g.Key, Function(g) WebUtility.HtmlDecode(g.First().Groups(2).Value))
            Dim type As String = If(attributes.ContainsKey("type"), attributes("type"), "text")
            If Not attributes.ContainsKey("name") OrElse attributes.ContainsKey("disabled") OrElse type = "button" OrElse type = "submit" Then Continue For
            If type = "checkbox" AndAlso Not attributes.ContainsKey("checked") Then Continue For
            ' A ticked checkbox without a value posts "on", as a browser would.
            fields(attributes("name")) = If(attributes.ContainsKey("value"), attributes("value"), "on")
        Next
    End Sub
End Class
