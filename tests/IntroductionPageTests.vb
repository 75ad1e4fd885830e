''' <summary>
''' What the introduction page does, checked against the site as site.sh serves it at the SITE address.
''' </summary>
Public Class IntroductionPageTests

    ''' <summary>
    ''' Drives the introduction page over HTTP with redirects switched off, so each test sees every
    ''' redirect and replays the session cookie itself. SignedInPage walks the page, sign-in and
    ''' return hops by hand, and Setting reads web.config so that expected strings follow the site's
    ''' settings. The tests cover a first visit without a session, the signed-in page and the files
    ''' it links, the trial address built by the page's script and run in node, and a postback sent
    ''' without any session.
    ''' </summary>
    Private Const PagePath As String = "/admin/sitelocations/introduction.aspx"
    Private Shared ReadOnly Site As String = Environment.GetEnvironmentVariable("SITE")

    ''' <summary>One request with the session cookies given; redirects are not followed.</summary>
    Private Shared Function Fetch(ByVal path As String, ByVal cookies As CookieContainer, Optional ByVal form As String = Nothing) As (Status As HttpStatusCode, Location As String, Body As String)
        ' The path is resolved against the page address, so "/licensing/requesttrial.aspx"
        ' replaces the whole path while a relative link such as "x.css" becomes
        ' /admin/sitelocations/x.css.
        Dim request As HttpWebRequest = CType(WebRequest.Create(New Uri(New Uri(Site & PagePath), path)), HttpWebRequest)
        request.AllowAutoRedirect = False
        request.CookieContainer = cookies
        If form IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Using body As New StreamWriter(request.GetRequestStream())
                body.Write(form)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using reader As New StreamReader(response.GetResponseStream())
            Return (response.StatusCode, response.Headers("Location"), reader.ReadToEnd())
        End Using
    End Function

    ''' <summary>Opens the page in a new session, which is sent to sign in and back.</summary>
    Private Shared Function SignedInPage() As String
        Dim cookies As New CookieContainer()
        ' The shared container carries the session cookie through all three hops: page to sign-in,
        ' sign-in back to ReturnUrl, then the page again.
        Dim signIn As String = Fetch(PagePath, cookies).Location
        Dim back As String = Fetch(signIn, cookies).Location
        Return Fetch(back, cookies).Body
    End Function

    ''' <summary>A setting of the site's web.config; the runner works in tests/bin.</summary>
    Private Shared Function Setting(ByVal key As String) As String
        ' From tests/bin, two levels up reaches the site folder; First throws if the key is
        ' absent.
        Return XDocument.Load("../../site/web.config").<configuration>.<appSettings>.<add>.First(Function(add) add.@key = key).@value
    End Function

    ''' <summary>
    ''' Built exactly as ReturnCSSStyling builds it, so the assertions compare the whole element.
    ''' </summary>
    Private Shared ReadOnly Styling As String = "<style type=""text/css"">" & Setting("CSSStyling") & "</style>"

    <Fact>
    Public Sub FirstVisitWithoutSignInIsSentToSignInWithThePath()
        Dim response = Fetch(PagePath, New CookieContainer())
        Assert.Equal(HttpStatusCode.Found, response.Status)
        ' HttpUtility.UrlEncode writes "/" as a lowercase %2f.
        Assert.Equal(Setting("SignInUrl") & "?ReturnUrl=%2fadmin%2fsitelocations%2fintroduction.aspx", response.Location)
    End Sub

    <Fact>
    Public Sub SignedInVisitGetsTheWholePageAndTheFilesItLinks()
        Dim page As String = SignedInPage()
        Assert.Contains(Styling, page)
        Assert.Contains("<title>", page)
        Assert.Contains("Sys.WebForms.PageRequestManager._initialize('RadScriptManager1'", page)
        Assert.Contains("<div id=""MainPanel"" class=""mainPanel"" style=""height:100%;width:100%;"">", page)
        Assert.Contains("&nbsp;Remote Site Administration Module", page)
        Assert.Contains(">Request Trial</a>", page)
        Dim linked As MatchCollection = Regex.Matches(page, "(?:src|href)=""([^""]+\.(?:css|js|png))""")
        ' Each linked file is fetched with no cookies, so it must be served without a session.
        Assert.Equal(5, linked.Count)
        For Each file As Match In linked
            Assert.Equal(HttpStatusCode.OK, Fetch(file.Groups(1).Value, Nothing).Status)
        Next
    End Sub

    <Fact>
    Public Sub RequestTrialGoesToTheRefusingTrialAddressWithTheSessionFIPSMode()
        Dim page As String = SignedInPage()
        Assert.Contains("onclick=""location.href=RequestPasswordResetTrial(); return false;""", page)
        Dim node As New Process()
        node.StartInfo = New ProcessStartInfo("node") With {.UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        node.Start()
        ' The lazy match stops at the first closing script tag after the function, and the
        ' appended log call makes node print the address the function returns.
        node.StandardInput.Write(Regex.Match(page, "function RequestPasswordResetTrial[\s\S]*?(?=</script>)").Value & "console.log(RequestPasswordResetTrial());")
        node.StandardInput.Close()
        Dim address As String = node.StandardOutput.ReadToEnd().Trim()
        node.WaitForExit()
        Assert.Equal("/licensing/requesttrial.aspx?module=RemoteSiteAdministration&FIPSMode=" & Setting("FIPSMode"), address)
        Dim refusal = Fetch(address, Nothing)
        Assert.Equal(HttpStatusCode.Forbidden, refusal.Status)
        Assert.StartsWith("Trial request refused", refusal.Body)
    End Sub

    <Fact>
    Public Sub PostbackSkipsTheSessionCheckAndKeepsTheStyling()
        Dim viewState As String = Regex.Match(SignedInPage(), "id=""__VIEWSTATE"" value=""([^""]*)""").Groups(1).Value
        ' A fresh container sends no session cookie, so a 200 here rather than a redirect shows
        ' that the postback got through without the session check sending it away.
        Dim response = Fetch(PagePath, New CookieContainer(), "__VIEWSTATE=" & Uri.EscapeDataString(viewState))
        Assert.Equal(HttpStatusCode.OK, response.Status)
        Assert.Contains(Styling, response.Body)
    End Sub

End Class
