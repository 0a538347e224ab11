''' <summary>
''' Checks the page's session gate and its error path. Without a session the request is redirected
''' to sign-in, and no patient data is written. After sign-in the page renders. An unknown patient
''' number is written to the configured log file, while the menu still renders.
''' </summary>
Public Class SessionTests
    <Fact>
    Public Sub NoSession_IsSentToSignIn_ThenPageRendersWithItsOutlet()
        Dim b As New Browser
        ' A new Browser has no session cookie, so CheckSession redirects.
        Dim response = b.Client.GetAsync(Browser.PageUrl("P001", "IP001")).Result
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.StartsWith("/Login.aspx?ReturnUrl=", response.Headers.Location.OriginalString)
        ' The redirect ends the response, so the body holds neither the consult outlet nor patient
        ' data.
        Dim body As String = response.Content.ReadAsStringAsync().Result
        Assert.DoesNotContain("OpConsult", body)
        Assert.DoesNotContain("Ravi", body)

        Dim page = Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE1")
        Assert.Contains("id=""OpConsult""", page.Html)
        ' OU7 is the ou_code value from the query string, repeated in the page.
        Assert.Contains("OU7", page.Html)
    End Sub

    <Fact>
    Public Sub UnknownPatient_IsLoggedAndThePageStillShowsItsMenu()
        Dim root As String = AppContext.BaseDirectory
        ' Walks up from the test output folder to the one holding src/web.config, so the test
        ' reads the same LogFile setting that AddToLogFile uses.
        Do Until File.Exists(Path.Combine(root, "src", "web.config"))
            root = Path.GetDirectoryName(root)
        Loop
        Dim setting As String = XDocument.Load(Path.Combine(root, "src", "web.config")).Descendants("add").First(Function(a) a.@key = "LogFile").@value
        Dim logFile As String = Path.Combine(root, "src", setting)
        ' The log's length before the request; only text appended after it is read, so earlier
        ' entries cannot satisfy the asserts.
        Dim before As Long = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)

        Dim page = Browser.SignedIn(Browser.PageUrl("NOSUCH", "IP001"), "NURSE1")

        Assert.Contains("Vital Signs", Browser.Element(page.Html, "menuContainer"))
        Using reader As New StreamReader(logFile)
            reader.BaseStream.Seek(before, SeekOrigin.Begin)
            Dim entry As String = reader.ReadToEnd()
            ' The entry starts with AddToLogFile's timestamp, followed by the message naming the
            ' failing method.
            Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d Method : LoadPatientInfo ", entry)
            Assert.Contains("pt_no=NOSUCH", entry)
        End Using
    End Sub
End Class
