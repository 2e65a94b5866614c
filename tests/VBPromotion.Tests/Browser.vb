Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions

''' <summary>
''' A browser stand-in for the tests: it keeps the session cookie, follows redirects, and posts a
''' page's form back with its hidden fields (__VIEWSTATE, __EVENTVALIDATION, ...) as a browser does
''' when __doPostBack runs or a button is pressed.
''' </summary>
Public Class Browser
    Implements IDisposable

    Private ReadOnly _client As HttpClient
    Public Html As String
    Public Url As Uri

    Public Sub New(ByVal baseUrl As String)
        Dim handler As New HttpClientHandler With {.CookieContainer = New CookieContainer(), .AllowAutoRedirect = True}
        _client = New HttpClient(handler) With {.BaseAddress = New Uri(baseUrl), .Timeout = TimeSpan.FromMinutes(3)}
    End Sub

    Public Function [Get](ByVal address As String) As String
        Return Receive(_client.GetAsync(New Uri(If(Url, _client.BaseAddress), address)).Result)
    End Function

    ''' <summary>Posts the current page's form with the event target of a __doPostBack link.</summary>
    Public Function PostBack(ByVal eventTarget As String) As String
        Return Submit(New Dictionary(Of String, String) From {{"__EVENTTARGET", eventTarget}})
    End Function

    ''' <summary>Clicks the LinkButton whose text is linkText.</summary>
    Public Function ClickLink(ByVal linkText As String) As String
        Dim m As Match = Regex.Match(Html, "__doPostBack\(&#39;([^&]+)&#39;,&#39;&#39;\)"">" & Regex.Escape(linkText) & "</a>")
        Assert.True(m.Success, "no link " & linkText & " on " & Url.ToString())
        Return PostBack(m.Groups(1).Value)
    End Function

    Public Function Submit(ByVal fields As Dictionary(Of String, String)) As String
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            form(input.Groups(1).Value) = WebUtility.HtmlDecode(input.Groups(2).Value)
        Next
        For Each pair In fields
            form(pair.Key) = pair.Value
        Next
        Dim action As String = WebUtility.HtmlDecode(Regex.Match(Html, "<form method=""post"" action=""([^""]*)""").Groups(1).Value)
        Return Receive(_client.PostAsync(New Uri(Url, action), New FormUrlEncodedContent(form)).Result)
    End Function

    Private Function Receive(ByVal response As HttpResponseMessage) As String
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, CInt(response.StatusCode) & " from " & response.RequestMessage.RequestUri.ToString() & ": " & Html)
        Url = response.RequestMessage.RequestUri
        Return Html
    End Function

    ''' <summary>The text of the element with the given id, such as a Label's span.</summary>
    Public Function TextOf(ByVal id As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(Html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        _client.Dispose()
    End Sub
End Class
