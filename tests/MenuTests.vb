''' <summary>
''' Checks the menu the page builds from the signed-in user's rights. A user with rights sees two
''' groups in order, and each link carries the patient's query. A user with no rights gets a notice
''' and no groups.
''' </summary>
Public Class MenuTests
    <Fact>
    Public Sub UserWithRights_SeesBothGroupsWithTheirLinks()
        Dim menu As String = Browser.Element(Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE1").Html, "menuContainer")
        ' The query each internal link is expected to end with, HTML-encoded as it appears in the
        ' markup.
        Const Query As String = "Pt_No=P001&amp;IpNo=IP001&amp;DoCode=D01&amp;AdmitDate=12/12/2026&amp;From=IP"

        ' Newlines are replaced so .* can span lines; the pattern fixes group order and requires
        ' the second group to open after the first closes.
        Assert.Matches("for='ac-1'>Nursing Care</label>.*Vital Signs.*Death Entry.*</article>\s*</div>\s*<div class='divMenuGroup'>.*for='ac-2'>Orders</label>.*Lab Orders.*Zoom EMR", menu.Replace(vbLf, " "))
        Assert.Contains("data-url='../NS/VitalSigns.aspx?" & Query & "'", menu)
        Assert.Contains("data-url='../IP/DeathEntry.aspx?" & Query & "'", menu)
        Assert.Contains("data-url='../NS/LabOrders.aspx?type=lab&amp;" & Query & "' class='SMenu '", menu)
        Assert.Contains("data-url='../NS/ExtUrl.aspx?exturl=emr&amp;pt=P001&amp;ip=IP001&amp;doc=D01&amp;adm=12/12/2026&amp;user=NURSE1&amp;name=Anita&amp;" & Query & "' class='SMenu ExtUrl'", menu)
        Assert.DoesNotContain("OP Billing", menu)      ' another module
        Assert.DoesNotContain("Ward Transfer", menu)   ' a right in another hospital
    End Sub

    <Fact>
    Public Sub UserWithoutRights_IsToldSo()
        Dim menu As String = Browser.Element(Browser.SignedIn(Browser.PageUrl("P001", "IP001"), "NURSE2").Html, "menuContainer")
        Assert.Contains("There is no menu available for you. You have no rights !", menu)
        Assert.DoesNotContain("divMenuGroup", menu)
    End Sub
End Class
