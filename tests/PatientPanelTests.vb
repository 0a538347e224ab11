''' <summary>
''' Checks the patient panel of the in-patient detail page against fixed test data; each test signs
''' in afresh and reads elements by id. The cases cover an insured patient with every field filled,
''' a scheme patient with blanks, a missing doctor code and the nursing-station caller's layout. The
''' last case covers the medical record button's postback, whose redirect carries query parameters
''' that depend on how the page was called.
''' </summary>
Public Class PatientPanelTests
    <Fact>
    Public Sub InsuredPatient_WithRemarksAndOccupation()
        Dim html As String = Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE1").Html

        Assert.Contains(">P001</div>", Browser.Element(html, "lblPatientId"))
        Assert.Contains(">Ravi Kumar</label>", Browser.Element(html, "lblname"))
        ' Gender and age are joined with "/ "; the second test expects years and days instead of
        ' years and months.
        Assert.Contains(">Male/ 34Y 2M</div>", Browser.Element(html, "lblPatientAge"))
        Assert.Contains(">05/10/1992</div>", Browser.Element(html, "lblPatientDob"))
        Assert.Contains(">05/10/1992</label>", Browser.Element(html, "lbldob"))
        ' The name gets "Dr. " in front and the qualification after a comma; the second test's
        ' doctor has no qualification and no trailing comma.
        Assert.Contains(">Dr. ARUN MEHTA, MBBS, MD</div>", Browser.Element(html, "LblDocName"))
        Assert.Contains(">Contacts : 9876543210</div>", Browser.Element(html, "lblPatientContact"))
        Assert.Contains(">STAR HEALTH</div>", Browser.Element(html, "lblpatientInsurance"))
        Assert.Contains(">12 Mg Road, Indiranagar, Bangalore, 560038</div>", Browser.Element(html, "lblPatientAddress"))
        Assert.Contains("display:block", Browser.Element(html, "DivRemarks"))
        Assert.Contains(">Allergic To Latex Gloves</textarea>", Browser.Element(html, "txtRemarks"))
        Assert.Contains(">School Teacher</div>", Browser.Element(html, "lblPatientOccupation"))
        Assert.Contains(">Star Gold Plan</label>", Browser.Element(html, "lblInsuranceSchemeStat"))
        ' An insured admission shows the insurance image and not the scheme image; the second test
        ' checks the reverse.
        Assert.NotNull(Browser.Element(html, "imgInsStat"))
        Assert.Null(Browser.Element(html, "imgSchStat"))
        ' The photo source is built from the site address, with the patient number as file name; a
        ' patient without a photo gets the placeholder image instead.
        Assert.Contains("src=""http://127.0.0.1:8088/images\PatientPhoto\P001.jpg""", Browser.Element(html, "imgPhoto"))
        Assert.Contains(">12/12/2026</label>", Browser.Element(html, "lblVisitDate"))
        ' Consult panel 1 clicks only the dialog title; panel 3 also clicks the pin panel, as the
        ' second test expects.
        Assert.Contains("$(document).ready(function() {   $('img','#DivDialogTitle').click();});", html)   ' D01's consult panel: 1
    End Sub

    <Fact>
    Public Sub SchemePatient_WithoutRemarksOrOccupation_AndAnAdmissionWithNeither()
        Dim html As String = Browser.SignedIn(Browser.PageUrl("P002", "IP002", "D02"), "NURSE1", doCode:="D02").Html

        Assert.Contains(">Female/ 61Y 5D</div>", Browser.Element(html, "lblPatientAge"))
        ' An empty date of birth and an empty contact still render as empty divs, so exact markup
        ' is matched to prove they are empty.
        Assert.Contains("id=""lblPatientDob"" class=""PSub""></div>", html)
        Assert.Contains(">Dr. SARA JOSEPH</div>", Browser.Element(html, "LblDocName"))
        Assert.Contains("id=""lblPatientContact"" class=""PSub""></div>", html)
        Assert.Contains(">Main Street</div>", Browser.Element(html, "lblPatientAddress"))
        Assert.Contains("display:none", Browser.Element(html, "DivRemarks"))
        ' Occupation is not rendered at all, unlike the empty fields above.
        Assert.Null(Browser.Element(html, "lblPatientOccupation"))
        Assert.Contains(">Chief Minister Health Scheme</label>", Browser.Element(html, "lblInsuranceSchemeStat"))
        Assert.NotNull(Browser.Element(html, "imgSchStat"))
        Assert.Null(Browser.Element(html, "imgInsStat"))
        Assert.Contains("src=""../Img/nophoto.png""", Browser.Element(html, "imgPhoto"))
        Assert.Contains("$('img','#DivDialogTitle').click();$('img','#divPinPatientInfo').click();", html)   ' D02's consult panel: 3

        ' IP003 has neither an insurance number nor a scheme code, so InsuranceScheme returns no
        ' row and the scheme label is left out.
        Dim neither As String = Browser.SignedIn(Browser.PageUrl("P002", "IP003", "D02"), "NURSE1").Html
        Assert.Null(Browser.Element(neither, "lblInsuranceSchemeStat"))
    End Sub

    <Fact>
    Public Sub MissingDoctor_LeavesOnlyTheDoctorEmpty()
        ' Dropping DoCode from the URL leaves only the doctor name empty; contact, scheme and the
        ' consult-panel script still render.
        Dim html As String = Browser.SignedIn(Browser.PageUrl("P001", "IP001").Replace("&DoCode=D01", ""), "NURSE1").Html

        Assert.Contains("id=""LblDocName"" class=""PSub""></div>", html)
        Assert.Contains(">Contacts : 9876543210</div>", Browser.Element(html, "lblPatientContact"))
        Assert.Contains(">Star Gold Plan</label>", Browser.Element(html, "lblInsuranceSchemeStat"))
        Assert.Contains("$('img','#DivDialogTitle').click();", html)
    End Sub

    <Fact>
    Public Sub CalledFromNursingStation_HasNoCloseButtonAndAFullHeightPanel()
        ' CallFrom=NS removes the close button and pins the right panel to full height; without it
        ' both defaults stay.
        Dim html As String = Browser.SignedIn(Browser.PageUrl("P001", "IP001", extra:="&CallFrom=NS"), "NURSE1").Html
        Assert.Null(Browser.Element(html, "DivRightCloseButton"))
        Assert.Contains("<div id=""divRightPanel"" style=""top:0px;height:100%;"">", html)

        Dim other As String = Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE1").Html
        Assert.NotNull(Browser.Element(other, "DivRightCloseButton"))
        Assert.Contains("<div id=""divRightPanel"">", other)
    End Sub

    <Theory>
    <InlineData("&CallFrom=NS", "&page=NS&DoCode=D01&AdmitDate=12/12/2026&CallFrom=NS")>
    <InlineData("&from=WARD", "&page=IPMODULE&DoCode=D01&AdmitDate=12/12/2026&from=WARD")>
    Public Sub MedicalRecordButton_PostsBackAndRedirects(extra As String, expected As String)
        Dim url As String = Browser.PageUrl("P001", "IP001", extra:=extra)
        Dim page = Browser.SignedIn(url, "NURSE1")
        ' A WebForms postback needs the page's view state and event validation sent back, with the
        ' button named as event target, to be handled as that button's click.
        Dim fields As New Dictionary(Of String, String) From {{"__EVENTTARGET", "BtnPatRecord"}, {"__EVENTARGUMENT", ""}}
        For Each name As String In {"__VIEWSTATE", "__EVENTVALIDATION"}
            fields(name) = WebUtility.HtmlDecode(Regex.Match(page.Html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value)
        Next

        ' Posts with the same browser, so the session cookie from sign-in goes with it.
        Dim response = page.Browser.Client.PostAsync(url, New FormUrlEncodedContent(fields)).Result

        ' A 302 is seen because Browser follows no redirect.
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        ' CallFrom=NS gives page=NS and keeps CallFrom; from=WARD gives page=IPMODULE. In both
        ' cases DoCode and AdmitDate come before the caller's parameter.
        Assert.EndsWith("/pr/patientrecord.aspx?pt_no=P001&ipno=IP001" & expected, response.Headers.Location.OriginalString)
    End Sub
End Class
