''' <summary>Runs against the site as `bash site.sh test` starts it, or at the address in SITE_URL.</summary>
Public Class PageTests

    ''' <summary>
    ''' Requested directly and also expected, unescaped, as the ReturnUrl of the sign-in redirect.
    ''' </summary>
    Private Const PagePath As String = "/hosts/hosts/hostexistsalert.aspx"

    ' Each test has its own cookies, so its own session.
    Private ReadOnly client As New HttpClient(New HttpClientHandler() With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer()}) With {
        .BaseAddress = New Uri(If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080/"))}

    ''' <summary>
    ''' Blocks on .Result. Auto-redirect is off, so callers get 302 responses and read Location
    ''' themselves.
    ''' </summary>
    Private Function Send(ByVal path As String, Optional ByVal form As Dictionary(Of String, String) = Nothing) As HttpResponseMessage
        If form Is Nothing Then Return client.GetAsync(path).Result
        Return client.PostAsync(path, New FormUrlEncodedContent(form)).Result
    End Function

    ''' <summary>Signs in through the sign-in stand-in and returns the alert page it leads to.</summary>
    Private Function SignIn(ByVal query As String) As String
        ' The sign-in handler puts alice in the session as UserID and stores FullHostName when one
        ' is given. It then redirects to ReturnUrl, or to the alert page if there is none. The
        ' second request follows it with the same cookies.
        Dim response As HttpResponseMessage = Send("/signin.aspx?UserName=alice" & query)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        response = Send(response.Headers.Location.OriginalString)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    <Fact>
    Public Sub SignedInUserSeesTheAlertWithTheHostNameEncoded()
        ' The name is escaped so it reaches the session intact. The page must HTML-encode it: <
        ' becomes &lt;, & becomes &amp; and " becomes &quot;.
        Dim html As String = SignIn("&FullHostName=" & Uri.EscapeDataString("db<1>&""x"))
        Assert.Contains("Host Record Exists in Database</div>", html)
        Assert.Contains("<span id=""label1"">The Host record of name 'db&lt;1&gt;&amp;&quot;x' already exists in the database - possibly the Host is set to Unmanaged.</span>", html)
        Assert.Contains("<span id=""label2"">Please click the Close button to return to the previous screen.</span>", html)
        Assert.Matches("<a id=""CloseButton""[^>]* onclick=""CloseWindow\(\);""[^>]*>Close</a>", html)
        Assert.Matches("<head[\s\S]*function CloseWindow\(\)[\s\S]*</head>", html)
    End Sub

    <Fact>
    Public Sub HeadHoldsTheStylingOfTheSettingAfterTheTitle()
        Dim rules As String = ConfigurationManager.AppSettings("CSSStyling")
        ' Regex.Escape matches the setting literally. Only whitespace may separate the style block
        ' from </title>.
        Assert.Matches("</title>\s*<style type=""text/css"">" & Regex.Escape(rules) & "</style>[\s\S]*</head>", SignIn(""))
    End Sub

    <Fact>
    Public Sub NoHostNameShowsEmptyQuotes()
        ' Without FullHostName the session holds no name, so the quotes stay empty.
        Assert.Contains("name '' already exists", SignIn(""))
    End Sub

    <Fact>
    Public Sub SessionWithNoUserIsSentToSignIn()
        ' A fresh client has no session, so QuerySessionStatus redirects. Location is unescaped
        ' because the path was UrlEncoded.
        Dim response As HttpResponseMessage = Send(PagePath)
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.Equal("/signin.aspx?ReturnUrl=" & PagePath, Uri.UnescapeDataString(response.Headers.Location.OriginalString))
    End Sub

    <Fact>
    Public Sub ClosePostbackShowsTheLabelsKeptInViewState()
        Dim html As String = SignIn("&FullHostName=first.example.com")
        ' This replaces the session's host name after the first render. The postback must still
        ' show the first name, so the labels come from view state.
        Send("/signin.aspx?UserName=alice&FullHostName=second.example.com")
        Dim form As New Dictionary(Of String, String)
        ' Copies every hidden field from the first render, HTML-decoded, so the postback is
        ' accepted.
        For Each field As Match In Regex.Matches(html, "<input type=""hidden"" name=""([^""]+)""[^>]* value=""([^""]*)""")
            form(field.Groups(1).Value) = WebUtility.HtmlDecode(field.Groups(2).Value)
        Next
        ' Names the control whose postback event the page raises.
        form("__EVENTTARGET") = "CloseButton"
        Dim response As HttpResponseMessage = Send(PagePath, form)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        html = response.Content.ReadAsStringAsync().Result
        Assert.Contains("name 'first.example.com' already exists", html)
        Assert.Contains("Please click the Close button", html)
        Assert.DoesNotContain("second.example.com", html)
    End Sub

    <Fact>
    Public Sub ScriptInTheQueryIsRefused()
        SignIn("")
        ' The client signs in first, so the status comes from request validation of the query and
        ' not from the sign-in redirect.
        Assert.Equal(HttpStatusCode.InternalServerError, Send(PagePath & "?x=%3Cscript%3E").StatusCode)
    End Sub

    <Fact>
    Public Sub EveryUrlThePageRefersToIsServed()
        Dim page As New Uri(client.BaseAddress, PagePath)
        ' Skips javascript: links. Each reference is HTML-decoded and resolved against the page;
        ' the failure message names the URL.
        For Each reference As Match In Regex.Matches(SignIn(""), " (?:src|href)=""(?!javascript:)([^""]+)""")
            Dim url As New Uri(page, WebUtility.HtmlDecode(reference.Groups(1).Value))
            Assert.True(Send(url.PathAndQuery).StatusCode = HttpStatusCode.OK, url.PathAndQuery)
        Next
    End Sub

End Class
