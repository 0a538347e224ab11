''' <summary>A browser of its own against the site that ./run start serves: it keeps its session cookie and follows no redirect.</summary>
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8088"
    Public ReadOnly Client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False, .CookieContainer = New CookieContainer}) With {.BaseAddress = New Uri(Site)}

    ''' <summary>The page's address with the query string that the in-patient list passes.</summary>
    Public Shared Function PageUrl(ptNo As String, ipNo As String, Optional doCode As String = "D01", Optional extra As String = "") As String
        Return "/IP/IPPatientDetail.aspx?pt_no=" & ptNo & "&IpNo=" & ipNo & "&DoCode=" & doCode & "&AdmitDate=12/12/2026&ou_code=OU7" & extra
    End Function

    ''' <summary>Opens the page as a user who is not yet signed in: the session check sends the browser to the
    ''' sign-in stand-in, which returns it to the page; gives the page's HTML.</summary>
    Public Shared Function SignedIn(url As String, userCode As String, Optional doCode As String = "D01") As (Browser As Browser, Html As String)
        Dim b As New Browser
        Dim signIn As String = b.Client.GetAsync(url).Result.Headers.Location.OriginalString
        Dim back As Uri = b.Client.GetAsync(signIn & "&UserCode=" & userCode & "&UserName=Anita&HoCode=H1&DoCode=" & doCode).Result.Headers.Location
        Return (b, b.Client.GetStringAsync(back).Result)
    End Function

    ''' <summary>The rendered element with the given id, or Nothing when it is not rendered.</summary>
    Public Shared Function Element(html As String, id As String) As String
        Dim m As Match = Regex.Match(html, "<(\w+)[^>]*\sid=""" & id & """[^>]*>.*?</\1>|<\w+[^>]*\sid=""" & id & """[^>]*/>", RegexOptions.Singleline)
        Return If(m.Success, m.Value, Nothing)
    End Function
End Class
